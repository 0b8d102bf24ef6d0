' Holds one cash sales order in memory (master key, header revisions, detail lines) and writes it
' to the cash sales tables. Save opens the DBSetting connection, begins a server transaction and
' runs SaveMaster, SaveMasterRev, SaveRevRelDetail, SaveAttachment and SaveSalesRelations on that
' connection, rolling back at the first False. SaveMaster must go first because it writes the
' generated order number and revision id into MasterRow for the later steps. ConfirmTxn marks a
' revision confirmed, has clsOUT propose serial and location rows for its lines, updates those
' serial rows and records a stock-out. Most read methods open and close the connection themselves
' and return a DataSet that may be empty after a caught error.
Imports System.Text
Imports eStockCard
Imports System.Web

Partial Public Class clsNewCashSalesOrder

  ''' <summary>
  ''' Key of one order as kept in IN_TXN_MASTER_CASHSALES. SaveMaster treats an empty or all-space
  ''' strTxnNo as a request to generate a new number, and an intRevTxnNo of -1 as a request to
  ''' allocate a new revision id.
  ''' </summary>
  Public Structure CashSalesOrderMasterTable
    Dim strTxnNo As String
    Dim intCompanyID As Integer
    ''' <summary>
    ''' Stays -1 until SaveMaster allocates an id. SaveMasterRev and SaveRevRelDetail both return
    ''' False while it is still -1, so they cannot run on their own before SaveMaster.
    ''' </summary>
    Dim intRevTxnNo As Integer
  End Structure

  ''' <summary>
  ''' One header revision. SaveMasterRev writes only the first element of the queued list, and
  ''' several fields map to columns with other names, for example strCustCode to strCusCode,
  ''' strBillTo to strCusBillTo and TaxTxnAmount to dblTaxTxnAmount.
  ''' </summary>
  Public Structure CashSalesOrderRevRelTable
    Dim strRevisionNo As String
    Dim strStatus As String
    ''' <summary>
    ''' dtTxnDate and strCreator are written only when SaveMasterRev inserts a new revision row. Its
    ''' update branch leaves the stored date and creator as they were.
    ''' </summary>
    Dim dtTxnDate As Date
    Dim strCreator As String
    Dim strModUser As String
    Dim dtModDate As Date
    Dim strCustCode As String
    Dim strCustName As String
    Dim strBillTo As String
    Dim strContact As String
    Dim strTelNo As String
    Dim strFaxNo As String
    Dim strCustPoNo As String
    Dim strPayTerm As String
    ''' <summary>
    ''' When this is not empty, SaveMasterRev also looks it up in P_SALESREP for the same company
    ''' and inserts a bare row with just the code and company if none exists.
    ''' </summary>
    Dim strSalesRep As String
    Dim strCurrency As String
    Dim strShipTo As String
    Dim bShipToSame As Boolean
    Dim dtRequestDeliveryDate As Date
    Dim intPriceScheme As Integer
    Dim intTaxScheme As Integer
    Dim strRemark As String
    Dim dblDeliveryCharges As Double
    Dim dblLessDeposit As Double
    Dim dblNetAmount As Double
    ''' <summary>
    ''' Saved to dblTaxTxnAmount, and TaxTxnScheme to strTaxTxnScheme, in both the insert and update
    ''' branches of SaveMasterRev.
    ''' </summary>
    Dim TaxTxnAmount As Double
    Dim TaxTxnScheme As String
    Dim intCompanyID As Integer
    Dim strReserveCol1 As String
    Dim strReserveCol2 As String
    Dim strReserveCol3 As String
    Dim strReserveCol4 As String
    Dim strReserveCol5 As String
    Dim strReserveCol6 As String
    Dim strReserveCol7 As String
    Dim strReserveCol8 As String
    ''' <summary>
    ''' A value equal to CDate("0:00:00"), which is the default Date of an unset field, is saved as
    ''' NULL. Any other date, including a real midnight on a later day, is saved as given. The same
    ''' rule holds for dtReserveCol10.
    ''' </summary>
    Dim dtReserveCol9 As Date
    Dim dtReserveCol10 As Date
    Dim dblReservecol11 As Double
    Dim dblReservecol12 As Double
    Dim dblReservecol13 As Double
    Dim dblReservecol14 As Double
    Dim strReserveCol15 As String
    ''' <summary>
    ''' Sent as a Float parameter. It is read back by the RevRelation query of GetTransactionMaster
    ''' and by GetTransactionMasterConvertToSalesReturn, but the table built by
    ''' FillCashSalesOrderMasterScheme has no column for it.
    ''' </summary>
    Dim cRatio As Double
  End Structure

  Public Structure GetTxnCriteria
    Dim strCashNo As String
    Dim intRevTxnNo As Integer
    Dim strType As String
    ''' <summary>
    ''' When True, GetTransactionDetail also returns dblQty as dblQty1 and strUOM as strUOM1 next to
    ''' the normal columns.
    ''' </summary>
    Dim Duplicated As Boolean
  End Structure

  ''' <summary>
  ''' Filter for GetCashSalesOrderDetail. Every text field starts as an empty string so the search
  ''' can call Trim on it. A field that is empty or only spaces adds no condition. All text fields
  ''' except strStatus match as substrings.
  ''' </summary>
  Public Class SearchCashSalesOrderCriteria
    Public strCashNo As String = String.Empty
    Public strCustomer As String = String.Empty
    Public strStatus As String = String.Empty
    Public CustomerName As String = String.Empty
    Public CreatorUser As String = String.Empty
    ''' <summary>
    ''' The date range is applied only when both TxnDateFrom and TxnDateTo differ from the default
    ''' Date. Leaving either unset turns the date filter off completely.
    ''' </summary>
    Public TxnDateFrom As Date
    Public TxnDateTo As Date
    Public ModUser As String = String.Empty
    Public SalesPerson As String = String.Empty
  End Class

  ''' <summary>
  ''' One detail line queued by AddRevDetail and inserted by SaveRevRelDetail. The insert takes the
  ''' revision id and company from MasterRow, not from intRevTxnNo or IntCompanyID here. The serial,
  ''' location, lot and batch fields below are not part of that insert.
  ''' </summary>
  Public Class CashSalesOrderRevRelDetailTable
    Public intRevTxnNo As Integer
    Public strItemCode As String
    ''' <summary>
    ''' Saved into the dbQty column of the detail revision table.
    ''' </summary>
    Public dlbQty As Double
    Public strUOM As String
    Public dblItemPrice As Double
    Public dblDiscount As Double
    Public dblLineTotal As Double
    Public dblLocalLineTotal As Double
    Public strFromCurr As String
    Public strToCurr As String
    ''' <summary>
    ''' SaveRevRelDetail multiplies dblItemPrice by this ratio for the price it records per
    ''' customer. For example, a price of 10 with a ratio of 3.5 records 35.
    ''' </summary>
    Public dblCurrRatio As Double
    Public dblReserveCol1 As Double
    Public dblReserveCol2 As Double
    Public strReserveCol3 As String
    Public strReserveCol4 As String
    Public strReserveCol5 As String
    Public IntCompanyID As Integer
    Public TaxScheme As String
    Public TaxAmount As Double

    Public strSerialNo As String
    Public strLctCode As String
    Public strStockUOM As String
    Public strStockItemCode As String
    Public strStockPack As String
    Public dbReserveQty As Double
    Public dbActualQty As Double
    Public strReleaseBy As String

    Public strLotNo As String
    Public strBatchNo As String
    Public dtExpiryDate As Date
    Public dtProduceDate As Date
    Public Ratio As Double

    Public ItemType As String
    ''' <summary>
    ''' Saved as strDesc. The empty-string default means a line that never sets it still sends a
    ''' value for that column.
    ''' </summary>
    Public MoreDesc As String = String.Empty
  End Class

  ''' <summary>
  ''' DB manager for DB connection
  ''' </summary>
  ''' <remarks></remarks>
  Dim moDBsetting As DBsetting
  ''' <summary>
  ''' Connection holder used by every instance method. The parameterless constructor leaves it
  ''' Nothing, so set it before calling any read or save method.
  ''' </summary>
  Public Property DBSetting() As DBsetting
    Get
      Return moDBsetting
    End Get
    Set(ByVal value As DBsetting)
      moDBsetting = value
    End Set
  End Property

  ''' <summary>
  ''' MasterRow is a structure, so its getter returns a copy. To change one field, read MasterRow,
  ''' change the copy and assign it back. SaveMaster writes the generated number and revision id
  ''' into this field directly, and the later save steps read them from here.
  ''' </summary>
  Dim _MasterRow As CashSalesOrderMasterTable
  Public Property MasterRow() As CashSalesOrderMasterTable
    Get
      Return _MasterRow
    End Get
    Set(ByVal value As CashSalesOrderMasterTable)
      _MasterRow = value
    End Set
  End Property

  ''' <summary>
  ''' Rows must carry REC_TYPE, intAttachID, strValue1, strValue2 and intRevTxnNo columns.
  ''' SaveAttachment inserts only rows whose REC_TYPE equals DocRecStatus.NewRec and treats Nothing
  ''' or an empty table as nothing to do.
  ''' </summary>
  Dim _AttachmentTable As DataTable
  Public Property AttachmentTable() As DataTable
    Get
      Return _AttachmentTable
    End Get
    Set(ByVal value As DataTable)
      _AttachmentTable = value
    End Set
  End Property

  ''' <summary>
  ''' Source-document link used by SaveSalesRelations, the last step of Save. Save reads its
  ''' members, so it must be set for Save to reach the commit.
  ''' </summary>
  Dim moFromConvertToInfo As SalesModuleConvertToInfo
  Public Property FromConvertToInfo() As SalesModuleConvertToInfo
    Get
      Return moFromConvertToInfo
    End Get
    Set(ByVal value As SalesModuleConvertToInfo)
      moFromConvertToInfo = value
    End Set
  End Property

  ''' <summary>
  ''' New Constructor for DBsetting class
  ''' </summary>
  ''' <remarks></remarks>
  Sub New(ByRef dbSet As DBsetting)
    MyBase.New()
    ' Keeps a reference to the caller's DBsetting object, so OpenDB and CloseDB calls made here
    ' act on the caller's connection as well.
    moDBsetting = dbSet
    ' Only this constructor creates the header and detail lists. AddMasterRev, AddRevDetail, the
    ' Clear methods and the save steps all need them.
    marrMasterRevTxn = New ArrayList
    marrRevRelDetail = New ArrayList
  End Sub

  ''' <summary>
  ''' Creates neither list and no DBsetting. An object built this way needs DBSetting assigned
  ''' before any database call, and it cannot queue rows for saving.
  ''' </summary>
  Sub New()
    MyBase.New()
  End Sub

  ''' <summary>
  ''' Array List to store all the row deteails in Revision table
  ''' </summary>
  ''' <remarks></remarks>
  Private marrMasterRevTxn As ArrayList = Nothing

  ''' <summary>
  ''' Array for all iv_txn_delsetail_rev_rel table record
  ''' </summary>
  ''' <remarks>This is use for save transaction to the rev/rev rel table</remarks>
  Private marrRevRelDetail As ArrayList = Nothing

  ''' <summary>
  ''' To add the row into the master rev table
  ''' </summary>
  ''' <param name="_Row"></param>
  ''' <remarks></remarks>
  Public Sub AddMasterRev(ByVal _Row As CashSalesOrderRevRelTable)

    ' The structure is boxed when added, so later changes to the caller's variable are not seen.
    ' Only element 0 is read by SaveMasterRev and SaveRevRelDetail, so call ClearMasterRev before
    ' adding a replacement header.
    marrMasterRevTxn.Add(_Row)

  End Sub


  ''' <summary>
  ''' To add the detial row into the master rev relation
  ''' </summary>
  ''' <param name="_Row"></param>
  ''' <remarks></remarks>
  Public Sub AddRevDetail(ByVal _Row As CashSalesOrderRevRelDetailTable)

    ' Stores a reference to the object, so changes made to it after adding still show up when
    ' saving. Each element becomes one inserted row, in list order.
    marrRevRelDetail.Add(_Row)

  End Sub


  ''' <summary>
  ''' To clear the arraylist for revision relation detail
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub ClearRevDetail()

    ' SaveRevRelDetail returns False when this list is empty. Clearing without adding lines again
    ' therefore makes Save roll back.
    marrRevRelDetail.Clear()

  End Sub


  ''' <summary>
  ''' To clear the arraylist for master revision
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub ClearMasterRev()

    ' SaveMasterRev returns False when this list is empty, so Save will roll back until a header
    ' is added again.
    marrMasterRevTxn.Clear()

  End Sub

  ''' <summary>
  ''' Looks up an item together with its default, non-deleted F_VENDOR row whose vendor code equals
  ''' the customer code, and skips items whose type is ItemType.Stocked. If that returns no row, it
  ''' falls back to GetCashItemInfobyItemCode, which has neither the customer nor the item-type
  ''' filter. The result table is named "Item".
  ''' </summary>
  Public Function GetCashItemInfobyItemCodeByCustomer(ByVal company_id As Integer, ByVal strItemCode As String, ByVal CustomerCode As String, Optional ByVal UOM As String = Nothing) As DataSet

    Dim dsItem As DataSet = Nothing
    Dim objSQLDA As SqlClient.SqlDataAdapter = Nothing
    Dim objSQLCmd As StringBuilder = Nothing

    Try

      objSQLDA = New SqlClient.SqlDataAdapter
      dsItem = New DataSet
      objSQLCmd = New StringBuilder

      objSQLCmd.Append("SELECT DISTINCT P_ITEM.strItemCode ,")
      objSQLCmd.Append("P_ITEM.strItemDesc, P_ITEM.strItemOtherDesc1, P_ITEM.strItemOtherDesc2, ")
      objSQLCmd.Append("P_ITEM.strItemClass, P_ITEM.strItemType, P_ITEM.strItemUOM, P_ITEM.strItemPurchaseUOM, ")
      objSQLCmd.Append("P_ITEM.strItemSalesUOM, P_ITEM.dblStandardCost, P_ITEM.dblLastPurchaseCost, ")
      objSQLCmd.Append("P_ITEM.dblItemPLvl1,P_ITEM.dblItemPLvl2,P_ITEM.dblItemPLvl3,P_ITEM.dblItemPLvl4,P_ITEM.dblItemPLvl5,P_ITEM.strLocation,")
      objSQLCmd.Append("P_ITEM.strPurchaseLocation, P_ITEM.strSalesLocation, P_ITEM.strBinNo  , P_ITEM.dblMinReOrdQty,")
      objSQLCmd.Append(" P_ITEM.dblMaxOrdQty, P_ITEM.dblReOrderQty, P_ITEM.dblMinOrdQty, P_ITEM.dblBalanceQty,")
      objSQLCmd.Append("P_ITEM.strClassificationCode, P_ITEM.strCountryOrigin, P_ITEM.dblProfitMargin,")
      objSQLCmd.Append("  P_ITEM.strDefaultTaxCode, P_ITEM.strUOMScheme,")
      objSQLCmd.Append("VEND.strVenCode, VEND.strVenDesc, VEND.strVenPurUom, VEND.dblVenLatestPLvl,VEND.dblVenStdQty,VEND.strVenCurrency ")
      objSQLCmd.Append("FROM P_ITEM  ")
      objSQLCmd.Append("LEFT OUTER JOIN F_VENDOR VEND ON ")
      objSQLCmd.Append("	P_Item.stritemcode=VEND.stritemcode ")
      ' With a UOM, the vendor row must use that UOM as its purchase UOM. Without one, the
      ' vendor's purchase UOM must equal the item's own purchase UOM.
      If Not UOM Is Nothing Then
        objSQLCmd.Append("AND VEND.strVenPurUom = @UOM ")
      Else
        objSQLCmd.Append("AND  VEND.strVenPurUOM = P_Item.strItemPurchaseUOM ")
      End If
      objSQLCmd.Append("AND VEND.strDefault='Y' ")
      objSQLCmd.Append(" AND VEND.strDeleted <>'Y'" & vbCrLf)
      objSQLCmd.Append("WHERE  " & vbCrLf)
      ' This WHERE test on a VEND column drops rows where the LEFT JOIN found no vendor, so in
      ' effect only items with a matching vendor row come back.
      objSQLCmd.Append("		VEND.intCompanyID = " & company_id & vbCrLf)

      ' With a UOM, the item's sales UOM must also match it. Without one, the join condition is
      ' repeated here.
      If Not UOM Is Nothing Then
        objSQLCmd.Append("		AND P_Item.strItemSalesUom = @SalesUOM " & vbCrLf)
      Else
        objSQLCmd.Append("		AND  VEND.strVenPurUOM = P_Item.strItemPurchaseUOM " & vbCrLf)
      End If
      objSQLCmd.Append("		AND P_ITEM.intCompanyID = " & company_id & vbCrLf)
      objSQLCmd.Append("and VEND.strvencode = @CustomerCode " & vbCrLf)
      objSQLCmd.Append("		AND P_Item.strItemCode = @strItemCode" & vbCrLf)
      ' Items of type ItemType.Stocked are left out of this customer lookup. The fallback lookup
      ' has no such filter.
      objSQLCmd.Append("           AND P_Item.strItemType<> '" & ItemType.Stocked & "' " & vbCrLf)
      objSQLCmd.Append("AND ((P_Item.strDeleted <>'Y') OR (P_Item.strDeleted IS NULL))" & vbCrLf)

      moDBsetting.OpenDB()
      objSQLDA.SelectCommand = New SqlClient.SqlCommand
      objSQLDA.SelectCommand.Connection = moDBsetting.DBConnection
      objSQLDA.SelectCommand.CommandText = objSQLCmd.ToString
      If Not UOM Is Nothing Then
        ' @UOM is sent as given, while @SalesUOM is upper-cased and trimmed. For example, " pcs"
        ' is matched as " pcs" against the vendor UOM but as "PCS" against the item's sales UOM.
        objSQLDA.SelectCommand.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = UOM
        objSQLDA.SelectCommand.Parameters.Add("@SalesUOM", SqlDbType.NVarChar).Value = UOM.ToUpper.Trim
      End If
      ' A Nothing CustomerCode raises an exception here. The catch then returns the DataSet, which
      ' is still empty at this point.
      objSQLDA.SelectCommand.Parameters.Add("@CustomerCode", SqlDbType.NVarChar).Value = CustomerCode.ToUpper.Trim
      ' A Nothing item code is sent as an empty string, so the parameter always carries a value.
      objSQLDA.SelectCommand.Parameters.Add("@strItemCode", SqlDbType.NVarChar).Value = If(strItemCode, String.Empty)
      objSQLDA.Fill(dsItem, "Item")
      objSQLDA.Dispose()
      moDBsetting.CloseDB()

      objSQLCmd = Nothing

      ' Example: the customer has no default vendor row for the item, so the first table comes
      ' back with 0 rows. The DataSet is then replaced by the result of the customer-independent
      ' lookup.
      If dsItem.Tables.Contains("Item") AndAlso dsItem.Tables("Item").Rows.Count = 0 Then
        dsItem = New DataSet
        If Not UOM Is Nothing Then
          dsItem = Me.GetCashItemInfobyItemCode(company_id, strItemCode, UOM)
        Else
          dsItem = Me.GetCashItemInfobyItemCode(company_id, strItemCode, Nothing)

        End If
      End If

    Catch ex As Exception
      ' Any exception is swallowed here. The caller receives whatever dsItem holds, which may be
      ' an empty DataSet.
      objSQLDA.Dispose()
      moDBsetting.CloseDB()
      objSQLCmd = Nothing
    End Try
    Return dsItem
  End Function

  ''' <summary>
  ''' Shared check that returns True only when a header revision with this id exists and its
  ''' strStatus is 'O'. ExecuteScalar returns the first matching intRevTxnNo, and a value that
  ''' Common.GetInteger turns into 0 counts as not open. Any exception also returns False.
  ''' </summary>
  Public Shared Function IsCashSalesStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean

    Dim bIsOK As Boolean = False

    Try

      dbset.OpenDB()
      Dim cmd As New SqlClient.SqlCommand

      cmd.Connection = dbset.DBConnection

      cmd.CommandText = "SELECT IN_RR.intRevTxnNo " & _
                        "FROM IN_TXN_MASTERREV_CASHSALES IN_RR " & _
                        "WHERE IN_RR.intRevTxnNo =" & RevTxnNo & " AND (strStatus = 'O')"
      If Common.GetInteger(cmd.ExecuteScalar) = 0 Then
        bIsOK = False
        Return bIsOK
      End If

      bIsOK = True

    Catch ex As Exception
    Finally
      ' Finally also runs for the early Return above, so the connection is closed on every path.
      dbset.CloseDB()
    End Try

    Return bIsOK

  End Function

  ''' <summary>
  ''' Same item and default-vendor lookup as the customer version, but without the customer or
  ''' item-type filter. It adds dbBalQty, the stock balance for the item in the vendor's purchase
  ''' UOM. The result table is named "Item".
  ''' </summary>
  Public Function GetCashItemInfobyItemCode(ByVal company_id As Integer, ByVal strItemCode As String, Optional ByVal UOM As String = Nothing) As DataSet

    Dim dsItem As DataSet = Nothing
    Dim objSQLDA As SqlClient.SqlDataAdapter = Nothing
    Dim objSQLCmd As StringBuilder = Nothing

    Try

      objSQLDA = New SqlClient.SqlDataAdapter
      dsItem = New DataSet
      objSQLCmd = New StringBuilder


      objSQLCmd.Append("SELECT P_ITEM.strItemCode,")
      objSQLCmd.Append("P_ITEM.strItemDesc, P_ITEM.strItemOtherDesc1, P_ITEM.strItemOtherDesc2, ")
      objSQLCmd.Append("P_ITEM.strItemClass, P_ITEM.strItemType, P_ITEM.strItemUOM, P_ITEM.strItemPurchaseUOM, ")
      objSQLCmd.Append("P_ITEM.strItemSalesUOM, P_ITEM.dblStandardCost, P_ITEM.dblLastPurchaseCost, ")
      objSQLCmd.Append("P_ITEM.dblItemPLvl1,P_ITEM.dblItemPLvl2,P_ITEM.dblItemPLvl3,P_ITEM.dblItemPLvl4,P_ITEM.dblItemPLvl5,P_ITEM.strLocation,")
      objSQLCmd.Append("P_ITEM.strPurchaseLocation, P_ITEM.strSalesLocation, P_ITEM.strBinNo, P_ITEM.dblMinReOrdQty,")
      objSQLCmd.Append(" P_ITEM.dblMaxOrdQty, P_ITEM.dblReOrderQty, P_ITEM.dblMinOrdQty, P_ITEM.dblBalanceQty,")
      objSQLCmd.Append("P_ITEM.strClassificationCode, P_ITEM.strCountryOrigin, P_ITEM.dblProfitMargin,")
      objSQLCmd.Append(" P_ITEM.strDefaultTaxCode, P_ITEM.strUOMScheme,")
      objSQLCmd.Append("VEND.strVenCode, VEND.strVenDesc, VEND.strVenPurUom, VEND.dblVenLatestPLvl,VEND.dblVenStdQty,VEND.strVenCurrency," & vbCrLf)
      ' Sums only positive balances in In_txn_detail for the same item, company and UOM, skipping
      ' rows with status 'F'. For example, balances 5, -2 and 3 plus an 'F' row of 4 give 8. With
      ' no qualifying rows the result is 0.
      objSQLCmd.Append("Isnull((Select sum(dbBalQty) from In_txn_detail where stritemcode=vend.stritemcode and intCompanyid= vend.intCompanyid and stritemuom=vend.strVenPurUom and dbBalQty>0 and (not(in_txn_detail.strStatus = 'F'))),0) as dbBalQty  " & vbCrLf)
      objSQLCmd.Append("FROM P_ITEM  " & vbCrLf)
      objSQLCmd.Append("LEFT OUTER JOIN F_VENDOR VEND ON " & vbCrLf)
      objSQLCmd.Append("	P_Item.stritemcode=VEND.stritemcode " & vbCrLf)
      If Not UOM Is Nothing Then
        objSQLCmd.Append("AND VEND.strVenPurUom = @UOM " & vbCrLf)
      Else
        objSQLCmd.Append("AND  VEND.strVenPurUOM = P_Item.strItemPurchaseUOM " & vbCrLf)
      End If
      objSQLCmd.Append("AND VEND.strDefault='Y' " & vbCrLf)
      objSQLCmd.Append(" AND VEND.strDeleted <>'Y'" & vbCrLf)
      objSQLCmd.Append("WHERE  " & vbCrLf)
      ' Requires the vendor and item to belong to the same company. Like the other lookup, this
      ' also removes items that have no matching vendor row.
      objSQLCmd.Append("		VEND.intCompanyID = P_ITEM.intCompanyID" & vbCrLf)

      If Not UOM Is Nothing Then
        objSQLCmd.Append("		AND P_Item.strItemSalesUom = @SalesUOM " & vbCrLf)
      Else
        objSQLCmd.Append("		AND  VEND.strVenPurUOM = P_Item.strItemPurchaseUOM " & vbCrLf)
      End If

      objSQLCmd.Append("		AND P_ITEM.intCompanyID = " & company_id & vbCrLf)
      objSQLCmd.Append("		AND P_Item.strItemCode = @strItemCode" & vbCrLf)
      objSQLCmd.Append("AND ((P_Item.strDeleted <>'Y') OR (P_Item.strDeleted IS NULL))" & vbCrLf)


      moDBsetting.OpenDB()
      objSQLDA.SelectCommand = New SqlClient.SqlCommand
      objSQLDA.SelectCommand.Connection = moDBsetting.DBConnection
      objSQLDA.SelectCommand.CommandText = objSQLCmd.ToString
      If Not UOM Is Nothing Then
        objSQLDA.SelectCommand.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = UOM
        objSQLDA.SelectCommand.Parameters.Add("@SalesUOM", SqlDbType.NVarChar).Value = UOM.ToUpper.Trim
      End If
      ' A Nothing item code is sent as an empty string.
      objSQLDA.SelectCommand.Parameters.Add("@strItemCode", SqlDbType.NVarChar).Value = If(strItemCode, String.Empty)
      objSQLDA.Fill(dsItem, "Item")
      objSQLDA.Dispose()
      moDBsetting.CloseDB()

      objSQLCmd = Nothing


    Catch ex As Exception
      ' Errors are swallowed and the possibly empty DataSet is returned.
      objSQLDA.Dispose()
      moDBsetting.CloseDB()
      objSQLCmd = Nothing
    End Try
    Return dsItem

  End Function

  ''' <summary>
  ''' Search list for orders of one company. Each order appears once, with the columns of its
  ''' highest-numbered revision, and the optional filters from the criteria object are added after
  ''' the company test. The result table is named "CashSales_order".
  ''' </summary>
  Public Function GetCashSalesOrderDetail(ByVal company_id As Integer, ByVal SearchCashSalesOrderCriteria As SearchCashSalesOrderCriteria) As DataSet

    Dim dsTransaction As DataSet = Nothing
    Dim objSQLDA As SqlClient.SqlDataAdapter = Nothing
    Dim objSQLCmd As StringBuilder = Nothing

    Try

      objSQLDA = New SqlClient.SqlDataAdapter
      dsTransaction = New DataSet
      objSQLCmd = New StringBuilder

      ' Collects one "AND (...)" clause per non-empty filter. The clauses are added after the
      ' company test in WHERE.
      Dim strExtraCriteria As String = String.Empty

      ' Please note that the master is refer to CashSales_txn_master
      ' The latest Rev No is chosen into consideration (Based on Count)
      If SearchCashSalesOrderCriteria.strCustomer.Trim <> String.Empty Then
        ' Substring match. For example, a filter of "AB" becomes LIKE N'%AB%' and matches a
        ' customer code such as "XABY".
        strExtraCriteria = strExtraCriteria & "AND (Masterrev.strCusCode LIKE N'%' + @strCustomer + N'%') "
      End If

      If SearchCashSalesOrderCriteria.strCashNo.Trim <> String.Empty Then
        strExtraCriteria = strExtraCriteria & "AND (Master.strTxnNo LIKE N'%' + @strCashNo + N'%') "
      End If

      ' Status is the one text filter matched exactly rather than as a substring.
      If SearchCashSalesOrderCriteria.strStatus.Trim <> String.Empty Then
        strExtraCriteria = strExtraCriteria & "AND (Masterrev.strStatus = @strStatus) "
      End If

      If SearchCashSalesOrderCriteria.CustomerName.Trim <> String.Empty Then
        strExtraCriteria = strExtraCriteria & "AND (Masterrev.strCusName LIKE N'%' + @CustomerName + N'%') "
      End If

      If SearchCashSalesOrderCriteria.CreatorUser.Trim <> String.Empty Then
        strExtraCriteria = strExtraCriteria & "AND (Masterrev.strCreator LIKE N'%' + @CreatorUser + N'%') "
      End If

      If SearchCashSalesOrderCriteria.ModUser.Trim <> String.Empty Then
        strExtraCriteria = strExtraCriteria & "AND (Masterrev.strModUser LIKE N'%' + @ModUser + N'%') "
      End If

      If SearchCashSalesOrderCriteria.SalesPerson.Trim <> String.Empty Then
        strExtraCriteria = strExtraCriteria & "AND (Masterrev.strSalesRep LIKE N'%' + @SalesPerson + N'%') "
      End If

      ' IsDate is True for any Date argument, so the real test is the default-date check on the
      ' next line.
      If (IsDate(SearchCashSalesOrderCriteria.TxnDateFrom) = True) AndAlso (IsDate(SearchCashSalesOrderCriteria.TxnDateTo) = True) Then
        ' Both ends are formatted with PrintDateFormat and placed in the SQL text as literals.
        ' BETWEEN includes both ends.
        If SearchCashSalesOrderCriteria.TxnDateFrom <> CDate("0:00:00") AndAlso SearchCashSalesOrderCriteria.TxnDateTo <> CDate("0:00:00") Then
          strExtraCriteria = strExtraCriteria & "AND (Masterrev.dtTxnDate BETWEEN '" & Format(SearchCashSalesOrderCriteria.TxnDateFrom, PrintDateFormat) & _
           "' AND '" & Format(SearchCashSalesOrderCriteria.TxnDateTo, PrintDateFormat) & "')"
        End If
      End If

      ' DISTINCT is needed because the detail join below repeats the order once per detail line.
      ' None of the selected columns come from the detail table, so each order collapses back to
      ' one row.
      objSQLCmd.Append("SELECT DISTINCT Master.strTxnNo AS fld_CashNo," & vbCrLf)
      objSQLCmd.Append("Masterrev.strStatus," & vbCrLf)
      objSQLCmd.Append("Masterrev.intRevTxnNo AS fld_TxnRevNo," & vbCrLf)
      objSQLCmd.Append("Masterrev.dtTxnDate," & vbCrLf)
      objSQLCmd.Append("Masterrev.strCusCode," & vbCrLf)
      objSQLCmd.Append("Masterrev.strCusName" & vbCrLf)
      objSQLCmd.Append("FROM IN_TXN_MASTER_CASHSALES AS Master" & vbCrLf)
      ' LEFT JOIN keeps orders that have no revision row, with empty revision columns, unless a
      ' filter other than the number is applied.
      objSQLCmd.Append("LEFT JOIN IN_TXN_MASTERREV_CASHSALES AS MasterRev" & vbCrLf)
      objSQLCmd.Append("ON Master.strTxnNo = MasterRev.strTxnNo" & vbCrLf)
      objSQLCmd.Append("AND Master.intCompanyID = MasterRev.intCompanyID" & vbCrLf)
      ' The correlated MAX subquery joins only the newest revision of each order, matched on the
      ' same company. Orders with no revision still appear, with NULL revision columns, unless a
      ' revision-column filter is applied.
      objSQLCmd.Append("AND Masterrev.intRevTxnNo =" & vbCrLf)
      objSQLCmd.Append("(" & vbCrLf)
      objSQLCmd.Append("   SELECT MAX(inrev.intRevTxnNo)" & vbCrLf)
      objSQLCmd.Append("   FROM IN_TXN_MASTERREV_CASHSALES AS InRev" & vbCrLf)
      objSQLCmd.Append("   WHERE InRev.strTxnNo = Master.strTxnNo" & vbCrLf)
      objSQLCmd.Append("   AND Master.intCompanyID = InRev.intCompanyID" & vbCrLf)
      objSQLCmd.Append(")" & vbCrLf)
      objSQLCmd.Append("LEFT JOIN IN_TXN_DETAILREV_CASHSALES AS Detailrev" & vbCrLf)
      objSQLCmd.Append("ON Masterrev.intRevTxnNo = Detailrev.intRevTxnNo" & vbCrLf)
      objSQLCmd.Append("AND Masterrev.intCompanyID = Detailrev.intCompanyID" & vbCrLf)
      ' The company id is placed straight into the SQL text as a number.
      objSQLCmd.Append(" WHERE Master.intCompanyID = " & company_id & "")

      If strExtraCriteria.Trim <> String.Empty Then
        objSQLCmd.Append(strExtraCriteria)
      End If
      moDBsetting.OpenDB()
      objSQLDA.SelectCommand = New SqlClient.SqlCommand
      objSQLDA.SelectCommand.Connection = moDBsetting.DBConnection
      objSQLDA.SelectCommand.CommandText = objSQLCmd.ToString
      ' All seven parameters are sent even when their clause was not added. The server ignores
      ' parameters that the text does not reference.
      objSQLDA.SelectCommand.Parameters.Add("@strCustomer", SqlDbType.NVarChar).Value = SearchCashSalesOrderCriteria.strCustomer
      objSQLDA.SelectCommand.Parameters.Add("@strCashNo", SqlDbType.NVarChar).Value = SearchCashSalesOrderCriteria.strCashNo
      objSQLDA.SelectCommand.Parameters.Add("@strStatus", SqlDbType.NVarChar).Value = SearchCashSalesOrderCriteria.strStatus
      objSQLDA.SelectCommand.Parameters.Add("@CustomerName", SqlDbType.NVarChar).Value = SearchCashSalesOrderCriteria.CustomerName
      objSQLDA.SelectCommand.Parameters.Add("@CreatorUser", SqlDbType.NVarChar).Value = SearchCashSalesOrderCriteria.CreatorUser
      objSQLDA.SelectCommand.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = SearchCashSalesOrderCriteria.ModUser
      objSQLDA.SelectCommand.Parameters.Add("@SalesPerson", SqlDbType.NVarChar).Value = SearchCashSalesOrderCriteria.SalesPerson
      objSQLDA.Fill(dsTransaction, "CashSales_order")
      objSQLDA.Dispose()
      moDBsetting.CloseDB()

      objSQLCmd = Nothing
    Catch ex As Exception
      objSQLDA.Dispose()
      moDBsetting.CloseDB()
      objSQLCmd = Nothing
    End Try
    Return dsTransaction
  End Function


  ''' <summary>
  ''' Shared lookup listing every cash sales order number for a company with customer code and name,
  ''' under display-ready column aliases. It uses the caller's DBsetting and returns a table named
  ''' "CashSales_No".
  ''' </summary>
  Public Shared Function Lookup_CashNo(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet
    Dim dsCashNo As DataSet = Nothing
    Dim objSQLDA As SqlClient.SqlDataAdapter = Nothing
    Dim objSQLCmd As StringBuilder = Nothing

    Try

      objSQLDA = New SqlClient.SqlDataAdapter
      dsCashNo = New DataSet
      objSQLCmd = New StringBuilder

      objSQLCmd.Append("SELECT DISTINCT Master.strTxnNo AS [Cash Sales Order No] ," & vbCrLf)
      objSQLCmd.Append("Master.strCusCode AS [Customer Code]," & vbCrLf)
      objSQLCmd.Append("Master.strCusName AS [Customer Name]" & vbCrLf & "FROM IN_TXN_MASTER_CASHSALES AS Master" & vbCrLf)
      objSQLCmd.Append("WHERE Master.intCompanyID = " & company_id & "")

      dbset.OpenDB()
      objSQLDA.SelectCommand = New SqlClient.SqlCommand
      objSQLDA.SelectCommand.Connection = dbset.DBConnection
      objSQLDA.SelectCommand.CommandText = objSQLCmd.ToString
      objSQLDA.Fill(dsCashNo, "CashSales_No")
      objSQLDA.Dispose()
      dbset.CloseDB()

      objSQLCmd = Nothing

    Catch ex As Exception
      objSQLDA.Dispose()
      dbset.CloseDB()
      objSQLCmd = Nothing
    End Try
    Return dsCashNo
  End Function

  ''' <summary>
  ''' populate the Master Rev Table scheme
  ''' </summary>
  ''' <param name="ds"></param>
  ''' <remarks></remarks>
  Public Shared Sub FillCashSalesOrderMasterScheme(ByRef ds As DataSet)

    ' The parameter is ByRef, so the caller's variable is replaced by a new DataSet holding one
    ' empty "CashSales_Txn_Rev_Rel" table. Columns added without a type hold strings.
    ds = Nothing
    ds = New DataSet

    With ds.Tables.Add("CashSales_Txn_Rev_Rel")

      .Columns.Add("strTxnNo")
      .Columns.Add("intRevTxnNo")
      .Columns("intRevTxnNo").DataType = GetType(Integer)
      .Columns.Add("strRevisionNo")
      .Columns.Add("strStatus")
      .Columns.Add("dtTxnDate")
      .Columns("dtTxnDate").DataType = GetType(Date)
      .Columns.Add("strCusCode")
      .Columns.Add("strCusName")
      .Columns.Add("strCusBillTo")
      .Columns.Add("strCusContact")
      .Columns.Add("strCusTelNo")
      .Columns.Add("strCusPONo")
      .Columns.Add("strPayTerm")
      .Columns.Add("strSalesRep")
      .Columns.Add("strCurrency")
      .Columns.Add("strShipTo")
      .Columns.Add("bShipToSame")
      .Columns("bShipToSame").DataType = GetType(Boolean)
      ' New rows start with False here instead of DBNull.
      .Columns("bShipToSame").DefaultValue = False
      .Columns.Add("dtRequestDeliveryDate")
      .Columns("dtRequestDeliveryDate").DataType = GetType(Date)
      .Columns.Add("intPriceScheme")
      .Columns("intPriceScheme").DataType = GetType(Integer)
      .Columns.Add("intTaxScheme")
      .Columns("intTaxScheme").DataType = GetType(Integer)
      .Columns.Add("strRemark")
      .Columns.Add("dblDeliveryCosts")
      .Columns("dblDeliveryCosts").DataType = GetType(Double)
      .Columns.Add("dblLessDeposit")
      .Columns("dblLessDeposit").DataType = GetType(Double)
      .Columns.Add("dblNetAmount")
      .Columns("dblNetAmount").DataType = GetType(Double)
      .Columns.Add("dblTaxTxnAmount")
      .Columns("dblTaxTxnAmount").DataType = GetType(Double)

      .Columns.Add("strReserveCol1")
      .Columns.Add("strReserveCol2")
      .Columns.Add("strReserveCol3")
      .Columns.Add("strReserveCol4")
      .Columns.Add("strReserveCol5")
      .Columns.Add("strReserveCol6")
      .Columns.Add("strReserveCol7")
      .Columns.Add("strReserveCol8")
      .Columns.Add("dtReserveCol9")
      .Columns("dtReserveCol9").DataType = GetType(Date)
      .Columns.Add("dtReserveCol10")
      .Columns("dtReserveCol10").DataType = GetType(Date)
      .Columns.Add("dblReserveCol11")
      .Columns("dblReserveCol11").DataType = GetType(Double)
      .Columns.Add("dblReserveCol12")
      .Columns("dblReserveCol12").DataType = GetType(Double)
      .Columns.Add("dblReserveCol13")
      .Columns("dblReserveCol13").DataType = GetType(Double)
      .Columns.Add("dblReserveCol14")
      .Columns("dblReserveCol14").DataType = GetType(Double)
      .Columns.Add("strReserveCol15")

    End With

  End Sub

  ''' <summary>
  ''' populate the detail table scheme
  ''' </summary>
  ''' <param name="ds"></param>
  ''' <remarks></remarks>
  Public Shared Sub FillCashSalesOrderDetailScheme(ByRef ds As DataSet)

    ' Replaces the caller's DataSet with one holding an empty "CashSales_txn_Rev_Rel_dtl" table.
    ' Column types follow the GetType arguments, not the name prefixes: strReserveCol4,
    ' strReserveCol5 and strStockPack accept only numbers, intCompanyID is Double, and untyped
    ' columns such as dbQty, dblDiscount and dbReserveQty hold strings.
    ds = Nothing
    ds = New DataSet

    With ds.Tables.Add("CashSales_txn_Rev_Rel_dtl")
      .Columns.Add("intRevTxnNo", GetType(Integer))
      .Columns.Add("strItemCode")
      .Columns.Add("strDesc")
      .Columns.Add("dbQty")
      .Columns.Add("strUOM")
      .Columns.Add("dblItemPrice", GetType(Double))
      .Columns.Add("dblDiscount")
      .Columns.Add("dblLineTotal")
      .Columns("dblLineTotal").DataType = GetType(Double)
      .Columns.Add("dblLocalLineTotal", GetType(Double))
      .Columns.Add("strFromCurr")
      .Columns.Add("strToCurr")
      .Columns.Add("dblCurrRatio")
      .Columns.Add("dblReserveCol1", GetType(Double))
      .Columns.Add("dblReserveCol2", GetType(Double))
      .Columns.Add("strReserveCol3")
      .Columns.Add("strReserveCol4", GetType(Double))
      .Columns.Add("strReserveCol5", GetType(Double))
      .Columns.Add("intCompanyID")
      .Columns("intCompanyID").DataType = GetType(Double)

      .Columns.Add("strTaxScheme")
      .Columns("strTaxScheme").DataType = GetType(String)
      .Columns.Add("dblTaxAmount")

      .Columns.Add("strSerialNo")
      .Columns.Add("strLocationCode")
      .Columns.Add("strStockUOM")
      .Columns.Add("strStockItemCode")
      .Columns.Add("strStockPack", GetType(Double))
      .Columns.Add("dbReserveQty")
      .Columns.Add("dbActualQty")
      .Columns.Add("strReleaseBy")

      .Columns.Add("strLotNo")
      .Columns.Add("strBatchNo")
      .Columns.Add("dtExpiryDate", GetType(Date))
      .Columns.Add("dtProduceDate", GetType(Date))
      .Columns.Add("Ratio")

    End With

  End Sub

  ''' <summary>
  ''' Returns the attachment rows stored for one revision id, in a table named "CashSales_Attach".
  ''' The NOLOCK hint reads without waiting for locks, so it can also see rows that are not yet
  ''' committed.
  ''' </summary>
  Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet

    Dim dsTransaction As DataSet = Nothing
    Dim objSQLDA As SqlClient.SqlDataAdapter = Nothing
    Dim objSQLCmd As StringBuilder = Nothing

    Try

      objSQLDA = New SqlClient.SqlDataAdapter
      dsTransaction = New DataSet
      objSQLCmd = New StringBuilder

      objSQLCmd.Append("Select intAttachID, intRevTxnNo, strItemCode, strValue1, strValue2" & vbCrLf)
      objSQLCmd.Append("FROM IN_TXN_MASTERREV_ATTACHMENT(NOLOCK)" & vbCrLf & "WHERE intRevTxnNo = " & TxnCriteria.intRevTxnNo & vbCrLf)

      moDBsetting.OpenDB()
      objSQLDA.SelectCommand = New SqlClient.SqlCommand
      objSQLDA.SelectCommand.Connection = moDBsetting.DBConnection
      objSQLDA.SelectCommand.CommandText = objSQLCmd.ToString
      objSQLDA.Fill(dsTransaction, "CashSales_Attach")
      objSQLDA.Dispose()
      moDBsetting.CloseDB()

      objSQLCmd = Nothing

    Catch ex As Exception
      objSQLDA.Dispose()
      moDBsetting.CloseDB()
      objSQLCmd = Nothing
    End Try
    Return dsTransaction
  End Function

  ''' <summary>
  ''' Only the CashSales type builds a query. With any other strType the command text stays empty,
  ''' Fill throws, and the catch returns an empty DataSet. The result table is named
  ''' "CashSales_Master".
  ''' </summary>
  Public Function GetTransactionMasterConvertToSalesReturn(ByVal TxnCriteria As GetTxnCriteria) As DataSet

    Dim dsTransaction As DataSet = Nothing
    Dim objSQLDA As SqlClient.SqlDataAdapter = Nothing
    Dim objSQLCmd As StringBuilder = Nothing

    Try

      objSQLDA = New SqlClient.SqlDataAdapter
      dsTransaction = New DataSet
      objSQLCmd = New StringBuilder

      Dim strExtraCriteria As String = String.Empty
      Select Case TxnCriteria.strType
        Case SalesTxnType.CashSales

          ' The order number from the criteria is echoed back as both strTxnNo and FromTxnNo,
          ' while the row itself is found by revision id alone.
          objSQLCmd.Append("SELECT DISTINCT @strCashNo AS strTxnNo, @strCashNo AS FromTxnNo," & vbCrLf)
          objSQLCmd.Append("Masterrev.strRevisionNo, Masterrev.strStatus, Masterrev.intRevTxnNo, Masterrev.dtTxnDate," & vbCrLf)
          objSQLCmd.Append("Masterrev.strCusCode, Masterrev.strCusName, Masterrev.strCreator, Masterrev.strModUser, Masterrev.dtModDate," & vbCrLf)
          objSQLCmd.Append("Masterrev.strCusBillTo, Masterrev.strCusContact, Masterrev.strCusTelNo, Masterrev.strCusFaxNo, Masterrev.strCustPONo, Masterrev.strPayTerm," & vbCrLf)
          objSQLCmd.Append("Masterrev.strSalesRep, Masterrev.strCurrency, Masterrev.strShipTo, Masterrev.bShipToSame, Masterrev.dtRequestDeliveryDate, Masterrev.intPriceScheme," & vbCrLf)
          objSQLCmd.Append("Masterrev.intTaxScheme, Masterrev.dblTaxTxnAmount, Masterrev.strTaxTxnScheme, Masterrev.strRemark, Masterrev.dblDeliveryCharges, Masterrev.dblLessDeposit, Masterrev.dblNetAmount," & vbCrLf)
          objSQLCmd.Append("Masterrev.strReserveCol1, Masterrev.strReserveCol2, Masterrev.strReserveCol3, Masterrev.strReserveCol4, Masterrev.strReserveCol5, Masterrev.strReserveCol6, Masterrev.strReserveCol7, Masterrev.strReserveCol8, " & _
                           "Masterrev.dtReserveCol9, Masterrev.dtReserveCol10, Masterrev.dblReserveCol11, Masterrev.dblReserveCol12, Masterrev.dblReserveCol13, Masterrev.dblReserveCol14, Masterrev.strReserveCol15, Masterrev.cRatio" & vbCrLf)
          objSQLCmd.Append("FROM IN_TXN_MASTERREV_CASHSALES AS Masterrev" & vbCrLf)
          objSQLCmd.Append("WHERE (Masterrev.intRevTxnNo = " & TxnCriteria.intRevTxnNo & ")" & vbCrLf)

      End Select

      moDBsetting.OpenDB()
      objSQLDA.SelectCommand = New SqlClient.SqlCommand
      objSQLDA.SelectCommand.Connection = moDBsetting.DBConnection
      objSQLDA.SelectCommand.CommandText = objSQLCmd.ToString
      objSQLDA.SelectCommand.Parameters.Add("@strCashNo", SqlDbType.NVarChar).Value = If(TxnCriteria.strCashNo, String.Empty)
      objSQLDA.Fill(dsTransaction, "CashSales_Master")
      objSQLDA.Dispose()
      moDBsetting.CloseDB()

      objSQLCmd = Nothing

    Catch ex As Exception
      objSQLDA.Dispose()
      moDBsetting.CloseDB()
      objSQLCmd = Nothing
    End Try
    Return dsTransaction
  End Function

  ''' <summary>
  ''' Get item transaction master from database upon user defined key in values
  ''' </summary>
  ''' <param name="TxnCriteria"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet

    Dim dsTransaction As DataSet = Nothing
    Dim objSQLDA As SqlClient.SqlDataAdapter = Nothing
    Dim objSQLCmd As StringBuilder = Nothing

    Try

      objSQLDA = New SqlClient.SqlDataAdapter
      dsTransaction = New DataSet
      objSQLCmd = New StringBuilder

      Dim strExtraCriteria As String = String.Empty
      Select Case TxnCriteria.strType

        Case SalesTxnType.CashSales

          ' The cash sales case requires both the transaction number and the revision number to
          ' match.
          ' The revision's columns also under the names the screen's header load reads (fld_*).
          objSQLCmd.Append("Select *, strTxnNo AS fld_CashNo, strCusCode AS fld_CustCode, strCusContact AS fld_AttentionTo, strCusFaxNo AS fld_FaxNo, strCusTelNo AS fld_CustTelNo," & vbCrLf)
          objSQLCmd.Append("strCusBillTo AS fld_MemoBillTo, strCustPONo AS fld_CustPONo, strPayTerm AS fld_TermDays, strSalesRep AS fld_AgentCode, strCurrency AS fld_Currency," & vbCrLf)
          objSQLCmd.Append("dtTxnDate AS fld_TxnDate, dtRequestDeliveryDate AS fld_DeliveryReqDate, dblDeliveryCharges AS fld_DeliveryCharges, dblLessDeposit AS fld_Deposit," & vbCrLf)
          objSQLCmd.Append("dblNetAmount AS fld_NetCash, intPriceScheme AS fld_PriceSchemeID, strRemark AS fld_Remark, strRevisionNo AS fld_Revision, bShipToSame AS fld_ShipSameBill," & vbCrLf)
          objSQLCmd.Append("strStatus AS fld_Status, dblTaxTxnAmount AS fld_Tax, strTaxTxnScheme AS fld_TaxSchemeCode, strReserveCol1 AS fld_ReserveCol1, strReserveCol2 AS fld_ReserveCol2," & vbCrLf)
          objSQLCmd.Append("strReserveCol3 AS fld_ReserveCol3, strReserveCol4 AS fld_ReserveCol4, strReserveCol5 AS fld_ReserveCol5, strReserveCol6 AS fld_ReserveCol6, strReserveCol7 AS fld_ReserveCol7," & vbCrLf)
          objSQLCmd.Append("strReserveCol8 AS fld_ReserveCol8, dtReserveCol9 AS fld_ReserveCol9, dtReserveCol10 AS fld_ReserveCol10, dblReserveCol11 AS fld_ReserveCol11, dblReserveCol12 AS fld_ReserveCol12," & vbCrLf)
          objSQLCmd.Append("dblReserveCol13 AS fld_ReserveCol13, dblReserveCol14 AS fld_ReserveCol14, strReserveCol15 AS fld_ReserveCol15" & vbCrLf)
          objSQLCmd.Append("from IN_TXN_MASTERREV_CASHSALES Masterrev WHERE Masterrev.strTxnNo = @strCashNo" & vbCrLf)
          objSQLCmd.Append("AND Masterrev.intRevTxnNo = " & TxnCriteria.intRevTxnNo & vbCrLf)

        Case TxnMasterType.RevRelation

          ' The custom-field column list comes from clsCustomInfoOp. Its text is spliced into the
          ' SELECT after the strTxnType column, so it has to be a valid comma-separated column
          ' list for the Masterrev alias.
          Dim oCustomInfoOp As New clsCustomInfoOp

          oCustomInfoOp.RestoreCustomLName("Masterrev.")
          oCustomInfoOp.ReserveColStr("2995233")
          Dim mODData As String = oCustomInfoOp.GetColStrBuilderAs


          ' strTxnType is a literal column holding TxnMasterType.RevRelation, so every row is
          ' tagged with the branch that produced it.
          objSQLCmd.Append("SELECT MasterRev.strRevTxnNo as strTxnNo," & "'" & TxnMasterType.RevRelation & "' as strTxnType," & mODData & ",")
          objSQLCmd.Append("Masterrev.strStatus, Masterrev.intRevTxnNo," & vbCrLf)
          objSQLCmd.Append("Masterrev.dtTxnDate, Masterrev.strCusCode, Masterrev.strCusName," & vbCrLf)
          objSQLCmd.Append("Masterrev.strCusBillTo, Masterrev.strCusContact, Masterrev.strCusTelNo," & vbCrLf)
          objSQLCmd.Append("Masterrev.strCusFaxNo, Masterrev.strCustPONo, Masterrev.strPayTerm," & vbCrLf)
          objSQLCmd.Append("Masterrev.strSalesRep, Masterrev.strCurrency, Masterrev.strShipTo," & vbCrLf)
          objSQLCmd.Append("Masterrev.bShipToSame, Masterrev.dtRequestDeliveryDate, Masterrev.strCreator," & vbCrLf)
          objSQLCmd.Append("Masterrev.strModUser, Masterrev.dtModDate, Masterrev.intPriceScheme," & vbCrLf)
          objSQLCmd.Append("Masterrev.intTaxScheme, Masterrev.dblTaxTxnAmount, Masterrev.strTaxTxnScheme," & vbCrLf)
          objSQLCmd.Append("Masterrev.strRemark, Masterrev.dblDeliveryCharges, Masterrev.dblLessDeposit," & vbCrLf)
          objSQLCmd.Append("Masterrev.dblNetAmount," & vbCrLf)
          objSQLCmd.Append("Masterrev.strReserveCol1, Masterrev.strReserveCol2, Masterrev.strReserveCol3," & vbCrLf)
          objSQLCmd.Append("Masterrev.strReserveCol4, Masterrev.strReserveCol5, Masterrev.strReserveCol6," & vbCrLf)
          objSQLCmd.Append("Masterrev.strReserveCol7, Masterrev.strReserveCol8, Masterrev.dtReserveCol9," & vbCrLf)
          objSQLCmd.Append("Masterrev.dtReserveCol10, Masterrev.dblReserveCol11, Masterrev.dblReserveCol12," & vbCrLf)
          objSQLCmd.Append("Masterrev.dblReserveCol13, Masterrev.dblReserveCol14,Masterrev.strReserveCol15,masterrev.cRatio" & vbCrLf)
          objSQLCmd.Append("FROM IN_TXN_MASTERREV_CASHSALES AS Masterrev   " & vbCrLf)
          ' The revision id is quoted here, and the server converts the text for the integer
          ' comparison.
          objSQLCmd.Append("WHERE (Masterrev.intRevTxnNo = '" & TxnCriteria.intRevTxnNo & "')" & vbCrLf)

      End Select

      moDBsetting.OpenDB()
      objSQLDA.SelectCommand = New SqlClient.SqlCommand
      objSQLDA.SelectCommand.Connection = moDBsetting.DBConnection
      objSQLDA.SelectCommand.CommandText = objSQLCmd.ToString
      ' @strCashNo is added in both branches. Only the CashSales text uses it.
      objSQLDA.SelectCommand.Parameters.Add("@strCashNo", SqlDbType.NVarChar).Value = If(TxnCriteria.strCashNo, String.Empty)
      objSQLDA.Fill(dsTransaction, "CashSales_master")
      objSQLDA.Dispose()
      moDBsetting.CloseDB()

      objSQLCmd = Nothing

    Catch ex As Exception
      objSQLDA.Dispose()
      moDBsetting.CloseDB()
      objSQLCmd = Nothing
    End Try
    Return dsTransaction
  End Function

  ''' <summary>
  ''' Get item transaction detail for Sales Return Estockcard
  ''' </summary>
  ''' <param name="TxnCriteria"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria, Optional ByVal OpenConnection As Boolean = True) As DataSet

    Dim dsTransaction As DataSet = Nothing
    Dim objSQLDA As SqlClient.SqlDataAdapter = Nothing
    Dim objSQLCmd As StringBuilder = Nothing

    Try

      objSQLDA = New SqlClient.SqlDataAdapter
      dsTransaction = New DataSet
      objSQLCmd = New StringBuilder

      Dim strExtraCriteria As String = String.Empty
      Select Case TxnCriteria.strType

        ' Each detail line is joined to the serial rows of the same revision and item whose status
        ' is not 'F', and through them to the stock row for lot, batch and dates. A line with
        ' several such serial rows appears once per row. A line with none still appears, with NULL
        ' serial and stock columns.
        Case SalesTxnType.CashSales
          objSQLCmd.Append("SELECT DISTINCT Detailrev.strItemCode, Detailrev.strDesc, ")
          objSQLCmd.Append("Detailrev.dbQty, Detailrev.strUOM, ")
          If Not TxnCriteria.Duplicated Then
            objSQLCmd.Append("(Detailrev.dblItemPrice) as dblItemPrice, (Detailrev.dblDiscount) as dblDiscount, (Detailrev.dblLineTotal) as dblLineTotal, ")
          Else
            objSQLCmd.Append("Detailrev.dblQty AS dblQty1, Detailrev.strUOM AS strUOM1, " & _
                             "(Detailrev.dblItemPrice) as dblItemPrice, (Detailrev.dblDiscount) as dblDiscount, (Detailrev.dblLineTotal) as dblLineTotal, ")
          End If
          objSQLCmd.Append("(Detailrev.dblLocalLineTotal) as dblLocalLineTotal, Detailrev.strFromCurr, ")
          objSQLCmd.Append("Detailrev.strToCurr, Detailrev.dblCurrRatio, Detailrev.dblReserveCol1, ")
          objSQLCmd.Append("Detailrev.dblReserveCol2, Detailrev.strReserveCol3, Detailrev.strReserveCol4, ")
          objSQLCmd.Append("Detailrev.strReserveCol5, Detailrev.intCompanyID,  ")
          ' Returns NULL when the stored tax scheme code has no S_TAX row.
          objSQLCmd.Append("(SELECT strTaxCode FROM S_TAX WHERE strTaxCode=Detailrev.TaxScheme) as TaxScheme," & _
                           "Detailrev.TaxAmount, Serial.strSerialNo, Serial.strLocationCode, Serial.strStockUOM, Serial.strStockItemCode, ")
          objSQLCmd.Append("Serial.strStockPack, Serial.dbReserveQty, Serial.dbActualQty, Serial.strReleaseBy, Stock.strLotNo, Stock.strBatchNo, " & _
                           "Stock.dtExpiryDate, Stock.dtProduceDate ")
          objSQLCmd.Append("FROM IN_TXN_DETAILREV_CASHSALES AS Detailrev  ")
          objSQLCmd.Append("LEFT JOIN IN_TXN_SERIAL AS Serial on Detailrev.intRevTxnNo=Serial.intRevTxnNo and Detailrev.strItemCode = Serial.strStockItemCode and Serial.strStatus<>'F'  ")
          objSQLCmd.Append("LEFT JOIN IN_TXN_STOCK AS Stock on serial.intStockID=stock.intStockID ")
          objSQLCmd.Append("WHERE  (Detailrev.intRevTxnNo = " & TxnCriteria.intRevTxnNo & ")" & vbCrLf)

        ' Same columns, minus the serial and stock ones, read from the sales order detail table.
        Case SalesTxnType.SalesOrder
          objSQLCmd.Append("SELECT DISTINCT Detailrev.strItemCode, Detailrev.strDesc, ")
          objSQLCmd.Append("Detailrev.dbQty, Detailrev.strUOM, ")
          If Not TxnCriteria.Duplicated Then
            objSQLCmd.Append("(Detailrev.dblItemPrice) as dblItemPrice, (Detailrev.dblDiscount) as dblDiscount, (Detailrev.dblLineTotal) as dblLineTotal, ")
          Else
            objSQLCmd.Append("Detailrev.dblQty AS dblQty1, Detailrev.strUOM AS strUOM1, " & _
                             "(Detailrev.dblItemPrice) as dblItemPrice, (Detailrev.dblDiscount) as dblDiscount, (Detailrev.dblLineTotal) as dblLineTotal, ")
          End If
          objSQLCmd.Append("(Detailrev.dblLocalLineTotal) as dblLocalLineTotal, Detailrev.strFromCurr, ")
          objSQLCmd.Append("Detailrev.strToCurr, Detailrev.dblCurrRatio, Detailrev.dblReserveCol1, ")
          objSQLCmd.Append("Detailrev.dblReserveCol2, Detailrev.strReserveCol3, Detailrev.strReserveCol4, ")
          objSQLCmd.Append("Detailrev.strReserveCol5, Detailrev.intCompanyID,")
          objSQLCmd.Append("(SELECT strTaxCode FROM S_TAX WHERE strTaxCode=Detailrev.TaxScheme) as TaxScheme,")
          objSQLCmd.Append("Detailrev.TaxAmount ")
          objSQLCmd.Append("FROM IN_TXN_DETAILREV_SALESORDER AS Detailrev   ")
          objSQLCmd.Append("WHERE    (Detailrev.intRevTxnNo = " & TxnCriteria.intRevTxnNo & ")" & vbCrLf)

        ' Returns only item code, description, quantity and UOM from IN_TXN_DETAIL for the
        ' revision.
        Case TxnTableType.Detail
          objSQLCmd.Append("(SELECT strItemCode,strDesc,dbQty,strUOM ")
          objSQLCmd.Append("From IN_TXN_DETAIL ")
          objSQLCmd.Append("Where ")
          objSQLCmd.Append("intRevTxnNo= " & TxnCriteria.intRevTxnNo.ToString & ")")
      End Select
      ' A caller passing False must already have opened moDBsetting's connection.
      If OpenConnection Then
        moDBsetting.OpenDB()
      End If

      objSQLDA.SelectCommand = New SqlClient.SqlCommand
      objSQLDA.SelectCommand.Connection = moDBsetting.DBConnection
      objSQLDA.SelectCommand.CommandText = objSQLCmd.ToString
      objSQLDA.Fill(dsTransaction, "txn_detail")
      objSQLDA.Dispose()
      If OpenConnection Then
        moDBsetting.CloseDB()
      End If

      objSQLCmd = Nothing

    Catch ex As Exception
      objSQLDA.Dispose()
      ' The catch closes the connection only when this method opened it.
      If OpenConnection Then
        moDBsetting.CloseDB()
      End If
      objSQLCmd = Nothing
    End Try
    Return dsTransaction
  End Function

  ''' <summary>
  ''' Returns the open lines of one revision in "CashSales_Detail" and that revision's charge rows
  ''' in "CashSales_Charges". Lines are excluded when their strStatus equals
  ''' ItemDetailStatus.Closed. Only the CashSales type builds queries; for other types Fill fails
  ''' and the DataSet stays empty.
  ''' </summary>
  Public Function GetTransactionDetailConvertToSalesReturn(ByVal TxnCriteria As GetTxnCriteria) As DataSet

    Dim dsTransaction As DataSet = Nothing
    Dim objSQLDA As SqlClient.SqlDataAdapter = Nothing
    Dim objSQLCmd As StringBuilder = Nothing
    Dim objSQLCmdChargesDisc As StringBuilder = Nothing

    Try

      objSQLDA = New SqlClient.SqlDataAdapter
      dsTransaction = New DataSet
      objSQLCmd = New StringBuilder
      objSQLCmdChargesDisc = New StringBuilder

      Dim strExtraCriteria As String = String.Empty
      Select Case TxnCriteria.strType

        Case SalesTxnType.CashSales
          objSQLCmd.Append("SELECT DISTINCT " & DBTableRev.Detail & ".strItemCode, " & DBTableRev.Detail & ".strDesc, " & DBTableRev.Detail & ".dbQty, " & DBTableRev.Detail & ".strUOM, " & DBTableRev.Detail & ".dblQty as dblQty1," & DBTableRev.Detail & ".strUOM as strUOM1, " & vbCrLf)
          ' ROUND(x*100, 0)/100 rounds to two decimals. For example, 7.126 becomes 712.6, then
          ' 713, then 7.13.
          objSQLCmd.Append("ROUND(" & DBTableRev.Detail & ".dblItemPrice*100, 0)/100 as dblItemPrice, ROUND(" & DBTableRev.Detail & ".dblDiscount*100, 0)/100 as dblDiscount, ROUND(" & DBTableRev.Detail & ".dblLineTotal*100, 0)/100 as dblLineTotal, " & vbCrLf)
          objSQLCmd.Append("ROUND(" & DBTableRev.Detail & ".dblLocalLineTotal*100, 0)/100 as dblLocalLineTotal, " & DBTableRev.Detail & ".strFromCurr, " & vbCrLf)
          objSQLCmd.Append("" & DBTableRev.Detail & ".strToCurr, " & DBTableRev.Detail & ".dblCurrRatio, " & DBTableRev.Detail & ".dblReserveCol1, " & vbCrLf)
          objSQLCmd.Append("" & DBTableRev.Detail & ".dblReserveCol2, " & DBTableRev.Detail & ".strReserveCol3, " & DBTableRev.Detail & ".strReserveCol4, " & vbCrLf)
          objSQLCmd.Append("" & DBTableRev.Detail & ".strReserveCol5 " & vbCrLf)
          ' The comma join, together with the intRevTxnNo equality in WHERE, works as an inner
          ' join, so a line appears only when its revision row exists in the DBTableRev.CashSales
          ' table.
          objSQLCmd.Append("FROM " & DBTableRev.CashSales & ", " & DBTableRev.Detail & " " & vbCrLf)
          objSQLCmd.Append("WHERE (" & DBTableRev.Detail & "." & SalesModuleMasterRevTable.flintRevTxnNo & " = '" & TxnCriteria.intRevTxnNo & "') AND " & vbCrLf & _
                           "" & DBTableRev.CashSales & ".intRevTxnNo = " & DBTableRev.Detail & ".intRevTxnNo AND (" & DBTableRev.Detail & ".strStatus <> '" & ItemDetailStatus.Closed & "')")

          ' Reads every column of the charge rows for the same revision id.
          objSQLCmdChargesDisc.Append("SELECT DISTINCT " & DBTableRev.TxnCharges & ".* " & vbCrLf)
          objSQLCmdChargesDisc.Append("FROM " & DBTableRev.TxnCharges & " " & vbCrLf)
          objSQLCmdChargesDisc.Append("WHERE (" & DBTableRev.TxnCharges & "." & SalesModuleMasterRevTable.flintRevTxnNo & " = '" & TxnCriteria.intRevTxnNo & "')")

      End Select

      moDBsetting.OpenDB()
      objSQLDA.SelectCommand = New SqlClient.SqlCommand
      objSQLDA.SelectCommand.Connection = moDBsetting.DBConnection
      objSQLDA.SelectCommand.CommandText = objSQLCmd.ToString
      objSQLDA.Fill(dsTransaction, "CashSales_Detail")
      ' The same adapter and connection are reused with the second query, so both tables are
      ' filled during one open connection.
      objSQLDA.SelectCommand.CommandText = objSQLCmdChargesDisc.ToString
      objSQLDA.Fill(dsTransaction, "CashSales_Charges")
      objSQLDA.Dispose()
      moDBsetting.CloseDB()

      objSQLCmd = Nothing

    Catch ex As Exception
      objSQLDA.Dispose()
      moDBsetting.CloseDB()
      objSQLCmd = Nothing
    End Try
    Return dsTransaction
  End Function

  ''' <summary>
  ''' This function is use to save the transaction to the cash sales Master table
  ''' </summary>
  ''' <param name="dbset">The dbsetting from forms</param>
  ''' <returns>boolean value if succusss, true if success save</returns>
  ''' <remarks></remarks>
  Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean

    Dim bSuccess As Boolean = True

    Try


      Dim ExistSQL As Object
      Dim sqlcmd As SqlClient.SqlCommand
      Dim strSQLstring As StringBuilder
      Dim strCurDate As String

      strSQLstring = New StringBuilder
      sqlcmd = New SqlClient.SqlCommand

      ' A new order number is built from the Cash_Sales sequence, a prefix and a reset suffix. For
      ' example, with prefix "CS", separator "-", sequence "0005" and monthly reset, the result is
      ' "CS-0005-" followed by today's date. With a non-monthly reset type the number ends with a
      ' bare separator.
      If _MasterRow.strTxnNo.Trim = String.Empty Then

        _MasterRow.strTxnNo = Common.GetSeqByName(dbset.DBConnection, SeqTable.Cash_Sales, _MasterRow.intCompanyID, Nothing)
        strCurDate = String.Empty
        If piResetType.Equals(piResetTypeByMonth) Then
          strCurDate = Today.ToString(PrintDateFormat)
        End If

        Dim strSeqID As String = String.Empty
        If piSequencePrefix.Trim <> String.Empty Then
          strSeqID = piSequencePrefix & SeqSeparate
        End If
        strSeqID = strSeqID & _MasterRow.strTxnNo

        If piResetType.Trim <> String.Empty Then
          strSeqID = strSeqID & SeqSeparate & strCurDate
        End If
        _MasterRow.strTxnNo = strSeqID

      End If

      ' The revision id comes from a separate sequence and is parsed as an Integer. A non-numeric
      ' sequence value throws a FormatException, which this catch does not handle, so it reaches
      ' the caller.
      If _MasterRow.intRevTxnNo = -1 Then
        _MasterRow.intRevTxnNo = Integer.Parse(Common.GetSeqByName(dbset.DBConnection, SeqTable.Cash_Sales_Rev, _MasterRow.intCompanyID, Nothing))
      End If

      sqlcmd.Connection = dbset.DBConnection
      ' Counts existing master rows with this number in the same company to choose between INSERT
      ' and UPDATE.
      sqlcmd.CommandText = "SELECT COUNT(strTxnNo) as NumTxnNo FROM IN_TXN_MASTER_CASHSALES " & _
                           "WHERE strTxnNo = @strTxnNo And intCompanyID =" & _MasterRow.intCompanyID & " "
      sqlcmd.Parameters.Add("@strTxnNo", SqlDbType.NVarChar).Value = _MasterRow.strTxnNo


      ExistSQL = sqlcmd.ExecuteScalar

      ' A new order inserts its master row. An existing one is repointed to the current revision,
      ' so the master row always names the last saved revision.
      If CInt(ExistSQL) = 0 Then


        strSQLstring.Append("INSERT INTO IN_TXN_MASTER_CASHSALES(strTxnNo, intCompanyID, intRevTxnNo) ")
        strSQLstring.Append("VALUES(@strTxnNo")
        strSQLstring.Append("," & _MasterRow.intCompanyID & "")
        ' The revision id is quoted, and the server converts it for the integer column.
        strSQLstring.Append(",'" & _MasterRow.intRevTxnNo & "')")

      Else
        strSQLstring.Append("UPDATE IN_TXN_MASTER_CASHSALES SET intRevTxnNo='" & _MasterRow.intRevTxnNo & "' ")
        strSQLstring.Append("WHERE strTxnNo = @strTxnNo And intCompanyID =" & _MasterRow.intCompanyID & " ")

      End If

      sqlcmd.Connection = dbset.DBConnection
      sqlcmd.CommandText = strSQLstring.ToString

      Dim iSQLExecuted As Integer = sqlcmd.ExecuteNonQuery

      ' ExecuteNonQuery returns the number of affected rows. It gives -1 only when the statement
      ' reports no count, so an UPDATE that matched 0 rows still counts as success.
      If iSQLExecuted = -1 Then
        Return False
      Else
        Return bSuccess
      End If

    Catch ex As SqlClient.SqlException
      Return False
    End Try

  End Function

  ''' <summary>
  ''' This function to use to save the rev table record to the database
  ''' </summary>
  ''' <param name="dbset">The dbsetting from forms</param>
  ''' <returns>boolean value if succusss, true if success save</returns>
  ''' <remarks>Note that it also depend till is not detail got record in revision
  ''' If no rec then, we consider this transaction is fail and should not allow to add in rev</remarks>
  Public Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean

    Dim bSuccess As Boolean = True

    Try

      Dim ExistSQL As Object
      Dim sqlcmd As SqlClient.SqlCommand
      Dim strSQLstring As StringBuilder
      Dim iSQLExecuted As Integer
      Dim oTxnID As Object
      Dim oStatusID As Object

      strSQLstring = New StringBuilder
      sqlcmd = New SqlClient.SqlCommand

      If (_MasterRow.intRevTxnNo = -1) Or (marrMasterRevTxn.Count = 0) Then

        Return False

      Else

        Dim RevMasterRow As CashSalesOrderRevRelTable = Nothing

        If marrMasterRevTxn.Count > 0 Then
          ' Only the first queued header is used. Any further entries in the list are ignored.
          RevMasterRow = CType(marrMasterRevTxn(0), CashSalesOrderRevRelTable)
        End If

        sqlcmd.Connection = dbset.DBConnection

        ' The existence test uses the revision id alone, without company or order number.
        sqlcmd.CommandText = "SELECT COUNT(intRevTxnNo) NumRev FROM IN_TXN_MASTERREV_CASHSALES " & _
                         "WHERE intRevTxnNo = '" & _MasterRow.intRevTxnNo & "'"

        ' Rev Table
        ExistSQL = sqlcmd.ExecuteScalar

        If CInt(ExistSQL) > 0 Then

          ' The update stores status as strStatus text. The insert path also stores intStatusID
          ' looked up from S_TXN_STATUS.
          sqlcmd.CommandText = "UPDATE IN_TXN_MASTERREV_CASHSALES " & _
                               "SET strRevisionNo = @strRevisionNo, strStatus = @strStatus, strModUser = @strModUser, " & _
                               "dtModDate = @dtModDate, strCusCode = @strCusCode, strCusName = @strCusName, strCusBillTo = @strCusBillTo, " & _
                               "strCusContact = @strCusContact, strCusFaxNo = @strCusFaxNo, strCusTelNo = @strCusTelNo, strCustPoNo = @strCustPoNo, " & _
                               "strPayTerm = @strPayTerm, strSalesRep = @strSalesRep, strCurrency = @strCurrency, strShipTo = @strShipTo, bShipToSame = @bShipToSame, dtRequestDeliveryDate = @dtRequestDeliveryDate, " & _
                               "intPriceScheme = @intPriceScheme, intTaxScheme = @intTaxScheme, dblTaxTxnAmount = @dblTaxTxnAmount, strTaxTxnScheme = @strTaxTxnScheme, strRemark = @strRemark, dblDeliveryCharges = @dblDeliveryCharges, " & _
                               "dblLessDeposit = @dblLessDeposit, dblNetAmount = @dblNetAmount, cRatio = @cRatio, intCompanyID = @intCompanyID, strReserveCol1 = @strReserveCol1, strReserveCol2 = @strReserveCol2, " & _
                               "strReserveCol3 = @strReserveCol3, strReserveCol4 = @strReserveCol4, strReserveCol5 = @strReserveCol5, strReserveCol6 = @strReserveCol6, " & _
                               "strReserveCol7 = @strReserveCol7, strReserveCol8 = @strReserveCol8, dtReserveCol9 = @dtReserveCol9, dtReserveCol10 = @dtReserveCol10, " & _
                               "dblReserveCol11 = @dblReserveCol11, dblReserveCol12 = @dblReserveCol12, dblReserveCol13 = @dblReserveCol13, " & _
                               "dblReserveCol14 = @dblReserveCol14, strReserveCol15 = @strReserveCol15" & _
                               " WHERE intRevTxnNo = @intRevTxnNo"

          ' Parameter names are unique within this command, and the sales-rep block below reuses
          ' @strSalesRep and @intCompanyID from this collection.
          sqlcmd.Parameters.Add("@intRevTxnNo", SqlDbType.Int).Value = _MasterRow.intRevTxnNo
          sqlcmd.Parameters.Add("@strRevisionNo", SqlDbType.NVarChar).Value = RevMasterRow.strRevisionNo
          sqlcmd.Parameters.Add("@strStatus", SqlDbType.NVarChar).Value = RevMasterRow.strStatus
          sqlcmd.Parameters.Add("@strModUser", SqlDbType.NVarChar).Value = RevMasterRow.strModUser
          sqlcmd.Parameters.Add("@dtModDate", SqlDbType.DateTime).Value = RevMasterRow.dtModDate
          sqlcmd.Parameters.Add("@strCusCode", SqlDbType.NVarChar).Value = RevMasterRow.strCustCode
          sqlcmd.Parameters.Add("@strCusName", SqlDbType.NVarChar).Value = RevMasterRow.strCustName
          sqlcmd.Parameters.Add("@strCusBillTo", SqlDbType.NVarChar).Value = RevMasterRow.strBillTo
          sqlcmd.Parameters.Add("@strCusContact", SqlDbType.NVarChar).Value = RevMasterRow.strContact
          sqlcmd.Parameters.Add("@strCusFaxNo", SqlDbType.NVarChar).Value = RevMasterRow.strFaxNo
          sqlcmd.Parameters.Add("@strCusTelNo", SqlDbType.NVarChar).Value = RevMasterRow.strTelNo
          sqlcmd.Parameters.Add("@strCustPoNo", SqlDbType.NVarChar).Value = RevMasterRow.strCustPoNo
          sqlcmd.Parameters.Add("@strPayTerm", SqlDbType.NVarChar).Value = RevMasterRow.strPayTerm
          sqlcmd.Parameters.Add("@strSalesRep", SqlDbType.NVarChar).Value = RevMasterRow.strSalesRep
          sqlcmd.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = RevMasterRow.strCurrency
          sqlcmd.Parameters.Add("@strShipTo", SqlDbType.NVarChar).Value = RevMasterRow.strShipTo
          sqlcmd.Parameters.Add("@bShipToSame", SqlDbType.Bit).Value = RevMasterRow.bShipToSame
          sqlcmd.Parameters.Add("@dtRequestDeliveryDate", SqlDbType.DateTime).Value = RevMasterRow.dtRequestDeliveryDate
          sqlcmd.Parameters.Add("@intPriceScheme", SqlDbType.NVarChar).Value = RevMasterRow.intPriceScheme
          sqlcmd.Parameters.Add("@intTaxScheme", SqlDbType.Int).Value = RevMasterRow.intTaxScheme
          sqlcmd.Parameters.Add("@dblTaxTxnAmount", SqlDbType.Decimal).Value = RevMasterRow.TaxTxnAmount
          sqlcmd.Parameters.Add("@strTaxTxnScheme", SqlDbType.NVarChar).Value = RevMasterRow.TaxTxnScheme
          sqlcmd.Parameters.Add("@strRemark", SqlDbType.NVarChar).Value = RevMasterRow.strRemark
          sqlcmd.Parameters.Add("@dblDeliveryCharges", SqlDbType.Decimal).Value = RevMasterRow.dblDeliveryCharges
          sqlcmd.Parameters.Add("@dblLessDeposit", SqlDbType.Decimal).Value = RevMasterRow.dblLessDeposit
          sqlcmd.Parameters.Add("@dblNetAmount", SqlDbType.Decimal).Value = RevMasterRow.dblNetAmount
          sqlcmd.Parameters.Add("@cRatio", SqlDbType.Float).Value = RevMasterRow.cRatio

          sqlcmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = RevMasterRow.intCompanyID
          sqlcmd.Parameters.Add("@strReserveCol1", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol1
          sqlcmd.Parameters.Add("@strReserveCol2", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol2
          sqlcmd.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol3
          sqlcmd.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol4
          sqlcmd.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol5
          sqlcmd.Parameters.Add("@strReserveCol6", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol6
          sqlcmd.Parameters.Add("@strReserveCol7", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol7
          sqlcmd.Parameters.Add("@strReserveCol8", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol8
          ' A default Date is stored as NULL instead of the year-1 date.
          If RevMasterRow.dtReserveCol9 = CDate("0:00:00") Then
            sqlcmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
          Else
            sqlcmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = RevMasterRow.dtReserveCol9
          End If
          If RevMasterRow.dtReserveCol10 = CDate("0:00:00") Then
            sqlcmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
          Else
            sqlcmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = RevMasterRow.dtReserveCol10
          End If

          sqlcmd.Parameters.Add("@dblReserveCol11", SqlDbType.Float).Value = RevMasterRow.dblReservecol11
          sqlcmd.Parameters.Add("@dblReserveCol12", SqlDbType.Float).Value = RevMasterRow.dblReservecol12

          sqlcmd.Parameters.Add("@dblReserveCol13", SqlDbType.Float).Value = RevMasterRow.dblReservecol13
          sqlcmd.Parameters.Add("@dblReserveCol14", SqlDbType.Float).Value = RevMasterRow.dblReservecol14
          sqlcmd.Parameters.Add("@strReserveCol15", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol15

          iSQLExecuted = sqlcmd.ExecuteNonQuery

          If iSQLExecuted = -1 Then
            bSuccess = False
          End If

        Else

          strSQLstring.Append("INSERT INTO IN_TXN_MASTERREV_CASHSALES (intTxnID, intRevTxnNo, strRevisionNo, intStatusID, strStatus, dtTxnDate, strCreator, ")
          strSQLstring.Append("strModUser, dtModDate, strCusCode, strCusName, strCusBillTo, strCusContact, strCusFaxNo, strCusTelNo, ")
          strSQLstring.Append("strCustPONo, strPayTerm, strSalesRep, strCurrency, strShipTo, bShipToSame, ")
          strSQLstring.Append("dtRequestDeliveryDate, intPriceScheme, intTaxScheme, dblTaxTxnAmount,strTaxTxnScheme, ")
          strSQLstring.Append("strRemark, dblDeliveryCharges, dblLessDeposit, dblNetAmount, cRatio, intCompanyID, strReserveCol1,  ")
          strSQLstring.Append("strReserveCol2, strReserveCol3, strReserveCol4, strReserveCol5, strReserveCol6, strReserveCol7,")
          strSQLstring.Append("strReserveCol8, dtReserveCol9, dtReserveCol10, dblReserveCol11, ")
          strSQLstring.Append("dblReserveCol12, dblReserveCol13, dblReserveCol14, strReserveCol15)")
          strSQLstring.Append(" VALUES (@intTxnID, @intRevTxnNo, @strRevisionNo, @intStatusID, @strStatus, @dtTxnDate, @strCreator, ")
          strSQLstring.Append("@strModUser, @dtModDate, @strCusCode, @strCusName, @strCusBillTo, @strCusContact, @strCusFaxNo, @strCusTelNo, ")
          strSQLstring.Append("@strCustPoNo, @strPayTerm, @strSalesRep, @strCurrency, @strShipTo, @bShipToSame, ")
          strSQLstring.Append("@dtRequestDeliveryDate, @intPriceScheme, @intTaxScheme, @dblTaxTxnAmount, @strTaxTxnScheme, ")
          strSQLstring.Append("@strRemark, @dblDeliveryCharges, @dblLessDeposit, @dblNetAmount, @cRatio, @intCompanyID, @strReserveCol1, ")
          strSQLstring.Append("@strReserveCol2, @strReserveCol3, @strReserveCol4, @strReserveCol5, @strReserveCol6, @strReserveCol7, ")
          strSQLstring.Append("@strReserveCol8, @dtReserveCol9, @dtReserveCol10, @dblReserveCol11, ")
          strSQLstring.Append("@dblReserveCol12, @dblReserveCol13, @dblReserveCol14, @strReserveCol15)")

          ' Finds the master row's intTxnID through the order number and the revision id that
          ' SaveMaster just wrote, so this step depends on SaveMaster having run first on the same
          ' connection.
          sqlcmd.CommandText = "SELECT intTxnID FROM IN_TXN_MASTER_CASHSALES WHERE strTxnNo = @strTxnNo AND intRevTxnNo = " & _MasterRow.intRevTxnNo & " "
          sqlcmd.Parameters.Add("@strTxnNo", SqlDbType.NVarChar).Value = _MasterRow.strTxnNo
          oTxnID = sqlcmd.ExecuteScalar

          If IsDBNull(oTxnID) Then
            Return False
          End If

          ' Converts the status text into its id for the intStatusID column. A DBNull result
          ' aborts the insert with False.
          sqlcmd.CommandText = "SELECT intStatusID FROM S_TXN_STATUS WHERE strStatus = @strStatus"
          ' This @strStatus parameter is also the one the INSERT below uses, which is why the
          ' parameter list after the INSERT does not add it again.
          sqlcmd.Parameters.Add("@strStatus", SqlDbType.NVarChar).Value = RevMasterRow.strStatus
          oStatusID = sqlcmd.ExecuteScalar

          If IsDBNull(oStatusID) Then
            Return False
          End If

          sqlcmd.CommandText = strSQLstring.ToString
          sqlcmd.Parameters.Add("@intTxnID", SqlDbType.Int).Value = CInt(oTxnID)
          sqlcmd.Parameters.Add("@intRevTxnNo", SqlDbType.Int).Value = _MasterRow.intRevTxnNo
          sqlcmd.Parameters.Add("@strRevisionNo", SqlDbType.NVarChar).Value = RevMasterRow.strRevisionNo
          sqlcmd.Parameters.Add("@intStatusID", SqlDbType.Int).Value = CInt(oStatusID)
          sqlcmd.Parameters.Add("@dtTxnDate", SqlDbType.DateTime).Value = RevMasterRow.dtTxnDate
          sqlcmd.Parameters.Add("@strCreator", SqlDbType.NVarChar).Value = RevMasterRow.strCreator
          sqlcmd.Parameters.Add("@strModUser", SqlDbType.NVarChar).Value = RevMasterRow.strModUser
          sqlcmd.Parameters.Add("@dtModDate", SqlDbType.DateTime).Value = RevMasterRow.dtModDate
          sqlcmd.Parameters.Add("@strCusCode", SqlDbType.NVarChar).Value = RevMasterRow.strCustCode
          sqlcmd.Parameters.Add("@strCusName", SqlDbType.NVarChar).Value = RevMasterRow.strCustName
          sqlcmd.Parameters.Add("@strCusBillTo", SqlDbType.NVarChar).Value = RevMasterRow.strBillTo
          sqlcmd.Parameters.Add("@strCusContact", SqlDbType.NVarChar).Value = RevMasterRow.strContact
          sqlcmd.Parameters.Add("@strCusFaxNo", SqlDbType.NVarChar).Value = RevMasterRow.strFaxNo
          sqlcmd.Parameters.Add("@strCusTelNo", SqlDbType.NVarChar).Value = RevMasterRow.strTelNo
          sqlcmd.Parameters.Add("@strCustPoNo", SqlDbType.NVarChar).Value = RevMasterRow.strCustPoNo
          sqlcmd.Parameters.Add("@strPayTerm", SqlDbType.NVarChar).Value = RevMasterRow.strPayTerm
          sqlcmd.Parameters.Add("@strSalesRep", SqlDbType.NVarChar).Value = RevMasterRow.strSalesRep
          sqlcmd.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = RevMasterRow.strCurrency
          sqlcmd.Parameters.Add("@strShipTo", SqlDbType.NVarChar).Value = RevMasterRow.strShipTo
          sqlcmd.Parameters.Add("@bShipToSame", SqlDbType.Bit).Value = RevMasterRow.bShipToSame
          sqlcmd.Parameters.Add("@dtRequestDeliveryDate", SqlDbType.DateTime).Value = RevMasterRow.dtRequestDeliveryDate
          sqlcmd.Parameters.Add("@intPriceScheme", SqlDbType.NVarChar).Value = RevMasterRow.intPriceScheme
          sqlcmd.Parameters.Add("@intTaxScheme", SqlDbType.Int).Value = RevMasterRow.intTaxScheme
          sqlcmd.Parameters.Add("@dblTaxTxnAmount", SqlDbType.Decimal).Value = RevMasterRow.TaxTxnAmount
          sqlcmd.Parameters.Add("@strTaxTxnScheme", SqlDbType.NVarChar).Value = RevMasterRow.TaxTxnScheme
          sqlcmd.Parameters.Add("@strRemark", SqlDbType.NVarChar).Value = RevMasterRow.strRemark
          sqlcmd.Parameters.Add("@dblDeliveryCharges", SqlDbType.Decimal).Value = RevMasterRow.dblDeliveryCharges
          sqlcmd.Parameters.Add("@dblLessDeposit", SqlDbType.Decimal).Value = RevMasterRow.dblLessDeposit
          sqlcmd.Parameters.Add("@dblNetAmount", SqlDbType.Decimal).Value = RevMasterRow.dblNetAmount
          sqlcmd.Parameters.Add("@cRatio", SqlDbType.Float).Value = RevMasterRow.cRatio

          sqlcmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = RevMasterRow.intCompanyID
          sqlcmd.Parameters.Add("@strReserveCol1", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol1
          sqlcmd.Parameters.Add("@strReserveCol2", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol2
          sqlcmd.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol3
          sqlcmd.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol4
          sqlcmd.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol5
          sqlcmd.Parameters.Add("@strReserveCol6", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol6
          sqlcmd.Parameters.Add("@strReserveCol7", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol7
          sqlcmd.Parameters.Add("@strReserveCol8", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol8
          ' Same default-date-to-NULL rule as in the update branch.
          If RevMasterRow.dtReserveCol9 = CDate("0:00:00") Then
            sqlcmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
          Else
            sqlcmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = RevMasterRow.dtReserveCol9
          End If
          If RevMasterRow.dtReserveCol10 = CDate("0:00:00") Then
            sqlcmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
          Else
            sqlcmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = RevMasterRow.dtReserveCol10
          End If
          sqlcmd.Parameters.Add("@dblReserveCol11", SqlDbType.Float).Value = RevMasterRow.dblReservecol11

          sqlcmd.Parameters.Add("@dblReserveCol12", SqlDbType.Float).Value = RevMasterRow.dblReservecol12
          sqlcmd.Parameters.Add("@dblReserveCol13", SqlDbType.Float).Value = RevMasterRow.dblReservecol13
          sqlcmd.Parameters.Add("@dblReserveCol14", SqlDbType.Float).Value = RevMasterRow.dblReservecol14
          sqlcmd.Parameters.Add("@strReserveCol15", SqlDbType.NVarChar).Value = RevMasterRow.strReserveCol15

          iSQLExecuted = sqlcmd.ExecuteNonQuery

          If iSQLExecuted = -1 Then
            bSuccess = False
          End If

        End If


        ' Registers an unknown sales rep code with a bare P_SALESREP row. The lookup and insert
        ' reuse the @strSalesRep and @intCompanyID parameters already in the collection from
        ' either branch.
        If Not RevMasterRow.strSalesRep.ToString.Trim = String.Empty Then
          sqlcmd.CommandText = "SELECT COUNT(strSaleCode) as SaleCode FROM P_SALESREP " & _
                               "WHERE strSaleCode = @strSalesRep And intCompanyID = @intCompanyID"

          sqlcmd.Parameters("@strSalesRep").Value = RevMasterRow.strSalesRep
          sqlcmd.Parameters("@intCompanyID").Value = RevMasterRow.intCompanyID
          ExistSQL = sqlcmd.ExecuteScalar

          If CInt(ExistSQL) = 0 Then
            sqlcmd.CommandText = "INSERT INTO P_SALESREP(strSaleCode, intCompanyID ) " & _
                                 "VALUES(@strSalesRep, @intCompanyID)"

            sqlcmd.Parameters("@strSalesRep").Value = RevMasterRow.strSalesRep
            sqlcmd.Parameters("@intCompanyID").Value = RevMasterRow.intCompanyID
            Dim iSQLExecuted_1 As Integer = sqlcmd.ExecuteNonQuery

            If iSQLExecuted_1 = -1 Then
              bSuccess = False
            End If

          End If

        End If

      End If


    Catch ex As SqlClient.SqlException
      ' Shows the SQL error text in a message box and returns False. Other exception types are not
      ' caught here.
      bSuccess = False
      MsgBox(ex.Message)
    End Try

    Return bSuccess

  End Function

  ''' <summary>
  ''' Execute the given command and return the first value of the result
  ''' </summary>
  ''' <param name="dbset">The dbsetting from forms</param>
  ''' <param name="sqlstring">the command to execute</param>
  ''' <returns>any request return value</returns>
  ''' <remarks></remarks>
  Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object

    Dim ExistSQL As Object = Nothing


    Try

      Dim sqlcmd As SqlClient.SqlCommand

      sqlcmd = New SqlClient.SqlCommand

      sqlcmd.Connection = dbset.DBConnection
      sqlcmd.CommandText = sqlstring
      ExistSQL = sqlcmd.ExecuteScalar

    Catch ex As SqlClient.SqlException
      MsgBox(ex.Message)
    End Try

    Return ExistSQL

  End Function

  ''' <summary>
  ''' Get the x amount of data row and updated into the database
  ''' </summary>
  ''' <param name="dbset">The dbsetting from forms</param>
  ''' <returns>boolean value if succusss, true if success save</returns>
  ''' <remarks></remarks>
  Public Function SaveAttachment(ByVal dbset As DBsetting) As Boolean

    Dim bSuccess As Boolean = True

    Dim sqlcmd As SqlClient.SqlCommand
    Dim sqlRes As Integer

    Try

      If _AttachmentTable Is Nothing OrElse _AttachmentTable.Rows.Count = 0 Then
        Return True
      End If

      sqlcmd = New SqlClient.SqlCommand


      For Each dr As DataRow In _AttachmentTable.Rows

        ' Deleted rows are skipped first, because reading their columns would throw.
        If dr.RowState <> DataRowState.Deleted AndAlso dr("REC_TYPE").ToString.Equals(DocRecStatus.NewRec) Then

          sqlcmd.Connection = dbset.DBConnection
          sqlcmd.CommandText = "INSERT INTO IN_TXN_MASTERREV_ATTACHMENT " & _
                               "(intAttachID, intRevTxnNo, strItemCode, strValue1, strValue2) " & _
                               "VALUES(@intAttachID, @intRevTxnNo, @strItemCode, @strValue1, @strValue2)"

          ' One command object serves every row, so the parameters are cleared before each row's
          ' set is added.
          sqlcmd.Parameters.Clear()

          ' The id is parsed from the row's text. A non-numeric value throws an
          ' InvalidCastException, which the SqlException catch does not handle.
          sqlcmd.Parameters.Add("@intAttachID", SqlDbType.BigInt).Value = CLng(dr("intAttachID").ToString)
          sqlcmd.Parameters.Add("@intRevTxnNo", SqlDbType.Int).Value = MasterRow.intRevTxnNo
          ' The strItemCode column receives the current user's id rather than an item code.
          sqlcmd.Parameters.Add("@strItemCode", SqlDbType.NVarChar).Value = piCurrentUser.UserID
          sqlcmd.Parameters.Add("@strValue1", SqlDbType.NVarChar).Value = dr("strValue1").ToString
          sqlcmd.Parameters.Add("@strValue2", SqlDbType.NVarChar).Value = dr("strValue2").ToString

          sqlRes = sqlcmd.ExecuteNonQuery

          If sqlRes = -1 Then Return False

          ' Copies the revision id back into the in-memory row so the table matches what was
          ' stored.
          dr("intRevTxnNo") = MasterRow.intRevTxnNo

        End If

      Next

    Catch ex As SqlClient.SqlException
      bSuccess = False
    End Try

    Return bSuccess

  End Function

  ''' <summary>
  ''' Completes the link from a source document. It fills in the destination number, revision, type,
  ''' user and time on the relation row of that source whose destination number is still empty. When
  ''' there is nothing to link, or the link was already made, it returns True without touching the
  ''' database.
  ''' </summary>
  Public Function SaveSalesRelations(ByVal dbset As DBsetting) As Boolean

    Dim bSuccess As Boolean = True

    Try

      Dim sqlcmd As New SqlClient.SqlCommand
      Dim sqlRes As Integer

      ' Runs only once per conversion, and only when a real source revision and number are set.
      If Not moFromConvertToInfo.AlreadyConvert AndAlso moFromConvertToInfo.FromRevNo <> -1 AndAlso moFromConvertToInfo.FromTxnNo <> String.Empty Then

        sqlcmd.CommandText = "UPDATE " & DBTableMaster.Relations & " SET " & _
                             "strToTxnNo = @strToTxnNo, intToRevNo = @intToRevNo, strToType = @strToType, strLastModBy = @strLastModBy, dtLastModDate=GETDATE() " & _
                             "WHERE strFrTxnNo = @strFrTxnNo AND intFrRevNo = @intFrRevNo AND strFrType = @strFrType AND strToTxnNo = @strOldToTxnNo AND intCompanyID = @intCompanyID"

        sqlcmd.Connection = dbset.DBConnection
        sqlcmd.Parameters.Clear()
        ' Matching an empty old destination number limits the update to the relation row that has
        ' not yet been claimed by another document.
        sqlcmd.Parameters.Add("@strOldToTxnNo", SqlDbType.NVarChar).Value = String.Empty
        sqlcmd.Parameters.Add("@strFrTxnNo", SqlDbType.NVarChar).Value = moFromConvertToInfo.FromTxnNo
        sqlcmd.Parameters.Add("@intFrRevNo", SqlDbType.Int).Value = moFromConvertToInfo.FromRevNo
        sqlcmd.Parameters.Add("@strFrType", SqlDbType.NVarChar).Value = moFromConvertToInfo.FromType
        sqlcmd.Parameters.Add("@strToTxnNo", SqlDbType.NVarChar).Value = _MasterRow.strTxnNo
        sqlcmd.Parameters.Add("@intToRevNo", SqlDbType.Int).Value = _MasterRow.intRevTxnNo
        sqlcmd.Parameters.Add("@strToType", SqlDbType.NVarChar).Value = moFromConvertToInfo.ToType
        sqlcmd.Parameters.Add("@strLastModBy", SqlDbType.NVarChar).Value = piCurrentUser.UserID
        sqlcmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = _MasterRow.intCompanyID

        sqlRes = sqlcmd.ExecuteNonQuery

        If sqlRes = -1 Then
          bSuccess = False
        End If

        ' The link info is marked as converted and given the new number and revision, so a second
        ' Save on this object skips the update.
        moFromConvertToInfo.AlreadyConvert = True
        moFromConvertToInfo.ToType = FromConvertToInfo.ToType
        moFromConvertToInfo.ToTxnNo = _MasterRow.strTxnNo
        moFromConvertToInfo.ToRevNo = _MasterRow.intRevTxnNo
        moFromConvertToInfo.StrSONO = _MasterRow.strTxnNo
        ' bSuccess is set to True here, so the result of the ExecuteNonQuery above does not change
        ' the return value.
        bSuccess = True

      End If


    Catch ex As SqlClient.SqlException
      bSuccess = False
      MsgBox(ex.Message)
    End Try

    Return bSuccess

  End Function

  ''' <summary>
  ''' Deletes one attachment by id. It opens and closes its own connection, so the delete runs
  ''' outside any Save transaction.
  ''' </summary>
  Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean

    Dim bSuccess As Boolean = True

    Try

      Dim sqlcmd As New SqlClient.SqlCommand

      sqlcmd.CommandText = "DELETE FROM IN_TXN_MASTERREV_ATTACHMENT WHERE intAttachID = " & _AttachInfo.intAttachID & " "

      moDBsetting.OpenDB()

      sqlcmd.Connection = moDBsetting.DBConnection

      Dim sqlRes As Integer = sqlcmd.ExecuteNonQuery

      If sqlRes = -1 Then
        bSuccess = False
      End If

    Catch ex As SqlClient.SqlException
      MsgBox(ex.Message)
      bSuccess = False
    Finally
      moDBsetting.CloseDB()
    End Try

    Return bSuccess


  End Function


  ''' <summary>
  ''' To save the rev/rev rel  table record to the database
  ''' </summary>
  ''' <param name="dbset">The dbsetting from forms</param>
  ''' <returns>boolean value if succusss, true if success save</returns>
  ''' <remarks></remarks>
  Public Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean

    Dim bSuccess As Boolean = True

    Try


      Dim sqlcmd As SqlClient.SqlCommand
      Dim strSQLstring As StringBuilder
      Dim iSQLExecuted As Integer

      strSQLstring = New StringBuilder
      sqlcmd = New SqlClient.SqlCommand

      If (_MasterRow.intRevTxnNo = -1) Or (marrRevRelDetail.Count = 0) Then
        Return False
      Else

        Dim oMasterRow As CashSalesOrderRevRelTable = Nothing
        If marrMasterRevTxn.Count > 0 Then
          ' The header is read only for its customer code and company. With no header queued, the
          ' default structure has a Nothing customer code, so the price records are skipped.
          oMasterRow = CType(marrMasterRevTxn(0), CashSalesOrderRevRelTable)
        End If

        If marrRevRelDetail.Count = 0 Then Return False

        sqlcmd.Connection = dbset.DBConnection
        ' Deletes first, then re-inserts: the queued list must hold every line of the revision,
        ' not just changed ones, or the missing lines are lost.
        sqlcmd.CommandText = "DELETE FROM IN_TXN_DETAILREV_CASHSALES" & _
                             " WHERE intRevTxnNo ='" & _MasterRow.intRevTxnNo & "'"

        sqlcmd.ExecuteNonQuery()

        ' The parameters are declared once and only their values change for each line.
        sqlcmd.Parameters.Add("@intRevTxnNo", SqlDbType.Int)
        sqlcmd.Parameters.Add("@strItemCode", SqlDbType.NVarChar)
        ' The DBNull value is replaced for each line by MoreDesc.
        sqlcmd.Parameters.Add("@strDesc", SqlDbType.NText).Value = DBNull.Value
        sqlcmd.Parameters.Add("@dbQty", SqlDbType.Float)
        sqlcmd.Parameters.Add("@strUOM", SqlDbType.NVarChar)
        sqlcmd.Parameters.Add("@dblItemPrice", SqlDbType.Decimal)
        sqlcmd.Parameters.Add("@dblDiscount", SqlDbType.Decimal)
        sqlcmd.Parameters.Add("@dblLineTotal", SqlDbType.Decimal)
        sqlcmd.Parameters.Add("@strFromCurr", SqlDbType.NVarChar)
        sqlcmd.Parameters.Add("@strToCurr", SqlDbType.NVarChar)
        sqlcmd.Parameters.Add("@dblLocalLineTotal", SqlDbType.Decimal)
        sqlcmd.Parameters.Add("@dblCurrRatio", SqlDbType.Decimal)
        sqlcmd.Parameters.Add("@dblReserveCol1", SqlDbType.Float)
        sqlcmd.Parameters.Add("@dblReserveCol2", SqlDbType.Float)
        sqlcmd.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar)
        sqlcmd.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar)
        sqlcmd.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar)
        sqlcmd.Parameters.Add("@intCompanyID", SqlDbType.Int)

        sqlcmd.Parameters.Add("@TaxScheme", SqlDbType.NVarChar)
        sqlcmd.Parameters.Add("@TaxAmount", SqlDbType.Decimal)
        sqlcmd.Parameters.Add("@ItemType", SqlDbType.NVarChar)

        For Each oRevRelDetailRow As CashSalesOrderRevRelDetailTable In marrRevRelDetail

          sqlcmd.CommandText = "INSERT INTO IN_TXN_DETAILREV_CASHSALES (" & _
                                "intRevTxnNo, strItemCode, strDesc, " & _
                                "dbQty, strUOM, dblItemPrice, dblDiscount, dblLineTotal, " & _
                                "dblLocalLineTotal, strFromCurr, strToCurr, dblCurrRatio, " & _
                                "dblReserveCol1, dblReserveCol2, strReserveCol3, strReserveCol4, " & _
                                "strReserveCol5, intCompanyID, TaxScheme, TaxAmount, ItemType) " & _
                                "VALUES (@intRevTxnNo, @strItemCode, @strDesc, " & _
                                "@dbQty, @strUOM, @dblItemPrice, @dblDiscount, @dblLineTotal, " & _
                                "@dblLocalLineTotal, @strFromCurr, @strToCurr, @dblCurrRatio, " & _
                                "@dblReserveCol1, @dblReserveCol2, @strReserveCol3, @strReserveCol4, " & _
                                "@strReserveCol5, @intCompanyID, @TaxScheme, @TaxAmount, @ItemType)"

          ' The revision id and company come from MasterRow for every line, whatever the line
          ' object's own fields hold.
          sqlcmd.Parameters("@intRevTxnNo").Value = _MasterRow.intRevTxnNo
          sqlcmd.Parameters("@strItemCode").Value = oRevRelDetailRow.strItemCode
          sqlcmd.Parameters("@strDesc").Value = oRevRelDetailRow.MoreDesc
          sqlcmd.Parameters("@dbQty").Value = oRevRelDetailRow.dlbQty
          sqlcmd.Parameters("@strUOM").Value = oRevRelDetailRow.strUOM
          sqlcmd.Parameters("@dblItemPrice").Value = oRevRelDetailRow.dblItemPrice
          sqlcmd.Parameters("@dblDiscount").Value = oRevRelDetailRow.dblDiscount
          sqlcmd.Parameters("@dblLineTotal").Value = oRevRelDetailRow.dblLineTotal
          sqlcmd.Parameters("@dblCurrRatio").Value = oRevRelDetailRow.dblCurrRatio
          sqlcmd.Parameters("@strFromCurr").Value = oRevRelDetailRow.strFromCurr
          sqlcmd.Parameters("@strToCurr").Value = oRevRelDetailRow.strToCurr
          sqlcmd.Parameters("@dblLocalLineTotal").Value = oRevRelDetailRow.dblLocalLineTotal
          sqlcmd.Parameters("@dblReserveCol1").Value = oRevRelDetailRow.dblReserveCol1
          sqlcmd.Parameters("@dblReserveCol2").Value = oRevRelDetailRow.dblReserveCol2
          sqlcmd.Parameters("@strReserveCol3").Value = oRevRelDetailRow.strReserveCol3
          sqlcmd.Parameters("@strReserveCol4").Value = oRevRelDetailRow.strReserveCol4
          sqlcmd.Parameters("@strReserveCol5").Value = oRevRelDetailRow.strReserveCol5
          sqlcmd.Parameters("@TaxScheme").Value = oRevRelDetailRow.TaxScheme
          sqlcmd.Parameters("@TaxAmount").Value = oRevRelDetailRow.TaxAmount
          sqlcmd.Parameters("@ItemType").Value = oRevRelDetailRow.ItemType
          sqlcmd.Parameters("@intCompanyID").Value = _MasterRow.intCompanyID

          iSQLExecuted = sqlcmd.ExecuteNonQuery

          ' The first line that reports -1 ends the loop, and Save then rolls back the whole
          ' order.
          If iSQLExecuted = -1 Then
            bSuccess = False
            Return bSuccess
          End If


          ' Records the line's item, UOM and local-currency price for the customer. For example, a
          ' price of 12 with a currency ratio of 1.5 is recorded as 18. A False result ends the
          ' save.
          If oMasterRow.strCustCode IsNot Nothing Then
            Dim oSO As New clsNewSalesOrder(Me.moDBsetting)
            If oSO.SaveSalesItemRelations(Me.moDBsetting, oRevRelDetailRow.strItemCode, oMasterRow.strCustCode, oRevRelDetailRow.strUOM, oRevRelDetailRow.dblItemPrice * oRevRelDetailRow.dblCurrRatio, oMasterRow.intCompanyID) = False Then
              bSuccess = False
              Return bSuccess
            End If
            oSO = Nothing
          End If


        Next

      End If

    Catch ex As SqlClient.SqlException
      bSuccess = False
    End Try

    Return bSuccess

  End Function

  ''' <summary>
  ''' Save function to store the overall cash sales order update function
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function Save() As Boolean

    Dim bSuccess As Boolean = True
    Dim SBSQL As New Text.StringBuilder

    ' A company id of 0 fails at once, before any database work.
    If Me._MasterRow.intCompanyID = 0 Then Return False

    Dim cmd As New SqlClient.SqlCommand


    Try

      moDBsetting.OpenDB()

      cmd.Connection = moDBsetting.DBConnection

      ' The transaction is opened with SQL text on the connection, so every later command on the
      ' same connection, including those run by the save steps through moDBsetting, runs inside
      ' it.
      cmd.CommandText = "BEGIN TRANSACTION"
      cmd.ExecuteNonQuery()

      ' Order matters: SaveMaster produces the number and revision id that SaveMasterRev,
      ' SaveRevRelDetail, SaveAttachment and SaveSalesRelations read from MasterRow.
      If Not SaveMaster(moDBsetting) Then
        cmd.CommandText = "ROLLBACK TRAN"
        cmd.ExecuteNonQuery()

        moDBsetting.CloseDB()
        Return False
      End If

      If Not SaveMasterRev(moDBsetting) Then
        cmd.CommandText = "ROLLBACK TRAN"
        cmd.ExecuteNonQuery()

        moDBsetting.CloseDB()
        Return False
      End If

      If Not SaveRevRelDetail(moDBsetting) Then
        cmd.CommandText = "ROLLBACK TRAN"
        cmd.ExecuteNonQuery()

        moDBsetting.CloseDB()
        Return False
      End If

      If Not SaveAttachment(moDBsetting) Then
        cmd.CommandText = "ROLLBACK TRAN"
        cmd.ExecuteNonQuery()

        moDBsetting.CloseDB()
        Return False
      End If

      If Not SaveSalesRelations(moDBsetting) Then
        cmd.CommandText = "ROLLBACK TRAN"
        cmd.ExecuteNonQuery()

        moDBsetting.CloseDB()
        Return False
      End If

      cmd.CommandText = "COMMIT TRAN"
      cmd.ExecuteNonQuery()

      moDBsetting.CloseDB()

      Return True

    Catch ex As Exception
      Return False
    Finally
      moDBsetting.CloseDB()
    End Try

  End Function


  ''' <summary>
  ''' Sets the revision status to InTxnStatus.Void and stamps the modification date, on a connection
  ''' it opens and closes itself. Only the CashSales type builds the UPDATE; for other types the
  ''' empty command throws and the method returns False. It returns True whenever the UPDATE ran
  ''' without an exception, even if no row matched.
  ''' </summary>
  Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean

    Dim dbSql As SqlClient.SqlCommand = Nothing
    Dim strSQLstring As StringBuilder = Nothing
    Dim IsSuccess As Boolean = False
    Dim i As Integer

    Try
      dbSql = New SqlClient.SqlCommand
      strSQLstring = New StringBuilder

      Select Case _voidInfo.strType

        Case SalesTxnType.CashSales

          strSQLstring.Append("UPDATE IN_TXN_MASTERREV_CASHSALES " & vbCrLf)
          strSQLstring.Append("SET strStatus = '" & InTxnStatus.Void & "'," & vbCrLf)
          strSQLstring.Append(" dtModDate = getdate()" & vbCrLf)
          strSQLstring.Append("WHERE intRevTxnNo = " & _voidInfo.intRevTxnNo & "" & vbCrLf)


      End Select

      moDBsetting.OpenDB()
      dbSql.Connection = Me.moDBsetting.DBConnection
      dbSql.CommandText = strSQLstring.ToString

      i = dbSql.ExecuteNonQuery()

      If i = -1 Then
        ' These statements act only when a transaction is already open on the connection. This
        ' method does not begin one itself.
        dbSql.CommandText = "IF @@TRANCOUNT > 0 ROLLBACK TRAN"
        dbSql.ExecuteNonQuery()
      End If

      dbSql.CommandText = "IF @@TRANCOUNT > 0 COMMIT TRAN"
      dbSql.ExecuteNonQuery()

      IsSuccess = True

    Catch ex As Exception

      dbSql.Dispose()
      strSQLstring = Nothing

    Finally
      moDBsetting.CloseDB()
    End Try

    Return IsSuccess

  End Function


  ''' <summary>
  ''' Update the transaction status from OLD to Confirm
  ''' </summary>
  ''' <param name="_ConfirmInfo"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function UpdateCashSalesTxnTable(ByRef _ConfirmInfo As ConfirmInfo) As Boolean

    Dim b_confirmstock As Boolean = True

    Try
      Dim cmd As New SqlClient.SqlCommand
      cmd.Connection = Me.moDBsetting.DBConnection

      Dim iSQLExecuted As Integer
      Dim strSQLstring As New StringBuilder

      strSQLstring.Append("UPDATE IN_TXN_MASTERREV_CASHSALES" & vbCrLf)
      strSQLstring.Append("Set strStatus = '" & InTxnStatus.Confirm & "'" & vbCrLf)
      strSQLstring.Append("WHERE intRevTxnNo = " & _ConfirmInfo.intRevTxnNo & vbCrLf)

      cmd.CommandText = strSQLstring.ToString
      iSQLExecuted = cmd.ExecuteNonQuery

      If iSQLExecuted = -1 Then
        b_confirmstock = False
      End If

    Catch ex As SqlClient.SqlException
      MsgBox(ex.Message)
      b_confirmstock = False
    End Try

    Return b_confirmstock

  End Function


  ''' <summary>
  ''' To out all cash sales stock
  ''' </summary>
  ''' <param name="_info"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function AutoOUTStockProposed(ByRef _Info As AutoOUTResult) As AutoOUTItemSerialRow()

    Dim arrofResultProposedItemSerial() As AutoOUTItemSerialRow = Nothing

    Dim dtAlloc As DataTable = New DataTable
    dtAlloc.Columns.Add(SearchOutTableType.TrackNo, GetType(System.String))
    dtAlloc.Columns.Add(SearchOutTableType.ItemCode, GetType(System.String))
    dtAlloc.Columns.Add(SearchOutTableType.SerialNo, GetType(System.String))
    dtAlloc.Columns.Add(SearchOutTableType.UOM, GetType(System.String))
    dtAlloc.Columns.Add(SearchOutTableType.Qty, GetType(System.Double))

    For Each oitem As AutoOUTItemRow In _Info.TotalDetails
      Dim newRow As DataRow = dtAlloc.NewRow
      ' Each requested line keeps its TrackNo, and its serial number is left empty so the search
      ' is free to choose.
      newRow.Item(0) = oitem.TrackNo
      newRow.Item(1) = oitem.ItemCode
      newRow.Item(2) = String.Empty
      newRow.Item(3) = oitem.UOM
      newRow.Item(4) = oitem.Qty
      dtAlloc.Rows.Add(newRow)
    Next

    Dim IWrapper As SearchOutParamsWrapper = New SearchOutParamsWrapper
    IWrapper.DecimalPlace = piDecimal
    IWrapper.CompanyID = piCompanyID
    IWrapper.dtAllocationList = dtAlloc.Copy

    IWrapper.GetAllStockInfo = ReturnStockResultList.ForPickingListWithConvertQty
    IWrapper.PickStockBaseOnOrderNoFirst = piPickStockBaseOnOrderNoFirst
    ' ExcludedNonAvailableStock is True, so the search is asked to leave out stock that is not
    ' available.
    IWrapper.ExcludedNonAvailableStock = True

    Dim oSearchStock As New clsOUT
    Dim oSearchStockDataSet As DataSet = New DataSet
    Dim DBSet As DBsetting
    ' The search gets a copy of the DBsetting instead of this object's own instance.
    DBSet = Me.moDBsetting.Copy
    oSearchStockDataSet = clsOUT.ProposedLocationAndSerialNo(IWrapper, DBSet)

    If oSearchStockDataSet Is Nothing Then
      _Info.strError = "Unable to get result"
      Return arrofResultProposedItemSerial
    End If

    oSearchStock = Nothing

    ' An empty proposal is treated as an error and returns Nothing with a message in strError.
    If oSearchStockDataSet.Tables.Count > 0 AndAlso oSearchStockDataSet.Tables(0).Rows.Count = 0 Then
      _Info.strError = "To void / convert this txn(s) because stock usage / moving is recorded against this txn (Searchout)."
      Return arrofResultProposedItemSerial
    Else
      ' The array has one slot per returned row. A deleted row leaves its slot Nothing, because
      ' the index still advances.
      ReDim arrofResultProposedItemSerial(oSearchStockDataSet.Tables(0).Rows.Count - 1)


      Dim i As Integer = 0
      For Each dr As DataRow In oSearchStockDataSet.Tables(0).Rows
        If dr.RowState <> DataRowState.Deleted Then
          Dim newResult As New AutoOUTItemSerialRow
          newResult.TrackNo = Common.GetString(dr(SearchOutTableType.TrackNo))
          newResult.ItemCode = Common.GetString(dr(SearchOutTableType.ItemCode))
          newResult.Qty = Common.GetDouble(dr(SearchOutTableType.Qty))
          newResult.SerialNo = Common.GetString(dr(SearchOutTableType.SerialNo))
          newResult.LocationCode = Common.GetString(dr(SearchOutTableType.LocationCode))
          newResult.LotNo = Common.GetString(dr(SearchOutTableType.LotNo))
          newResult.BatchNo = Common.GetString(dr(SearchOutTableType.BatchNo))
          newResult.StockPack = Common.GetString(dr(SearchOutTableType.StockPack))

          If Not IsDBNull(dr(SearchOutTableType.ExpiryDate)) Then
            newResult.ExpiryDate = CDate(dr(SearchOutTableType.ExpiryDate))
          Else
            ' A missing expiry or manufacture date becomes today. UpdateCashSalesStock therefore
            ' sends today for these rather than NULL.
            newResult.ExpiryDate = Date.Today
          End If

          If Not IsDBNull(dr(SearchOutTableType.ManufactureDate)) Then
            newResult.ManufactureDate = CDate(dr(SearchOutTableType.ManufactureDate))
          Else
            newResult.ManufactureDate = Date.Today
          End If

          newResult.UOM = Common.GetString(dr(SearchOutTableType.UOM))
          newResult.StockUOM = Common.GetString(dr(SearchOutTableType.StockUOM))
          newResult.Ratio = Common.GetDouble(dr(SearchOutTableType.Ratio))

          arrofResultProposedItemSerial(i) = newResult
        End If
        i = i + 1
      Next
    End If

    Return arrofResultProposedItemSerial

  End Function

  ''' <summary>
  ''' Fills TotalProposedDetail from AutoOUTStockProposed. It returns False when no proposal came
  ''' back, with the reason in strError, and True otherwise.
  ''' </summary>
  Public Function AutoOUT(ByRef _info As AutoOUTResult) As Boolean

    Dim b_AutoOUTStock As Boolean = True
    Try
      Dim dsSearchStockResult As DataSet = Nothing

      _info.TotalProposedDetail = AutoOUTStockProposed(_info)
      If _info.TotalProposedDetail Is Nothing Then
        Return False
      End If
      If _info.TotalProposedDetail.Length > 0 Then
        b_AutoOUTStock = True
      End If


    Catch ex As SqlClient.SqlException
      b_AutoOUTStock = False
    End Try

    Return b_AutoOUTStock
  End Function

  ''' <summary>
  ''' Update all stock that either should plus / minus,
  ''' CashSales Stock should not take stock In
  ''' </summary>
  ''' <param name="_ConfirmInfo"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function UpdateCashSalesStock(ByVal _ConfirmInfo As ConfirmInfo) As Boolean

    Dim b_confirmstock As Boolean = False

    Try

      Dim cmd As SqlClient.SqlCommand = Nothing
      cmd = New SqlClient.SqlCommand
      Dim _GetTxnCriteria As GetTxnCriteria

      _GetTxnCriteria.intRevTxnNo = _ConfirmInfo.intRevTxnNo
      _GetTxnCriteria.strType = SalesTxnType.CashSales

      ' False means the already open connection, and the transaction ConfirmTxn began on it, are
      ' used as they are.
      Dim ods As DataSet = Me.GetTransactionDetail(_GetTxnCriteria, False)

      If ods Is Nothing Then
        b_confirmstock = False
        Return b_confirmstock
      End If

      If ods.Tables.Count = 0 Then
        b_confirmstock = False
        Return b_confirmstock
      End If

      If ods.Tables(0).Rows.Count = 0 Then
        b_confirmstock = True
        Return b_confirmstock
      End If


      Dim _CashSalesResult As New AutoOUTResult

      Dim _svd(ods.Tables(0).Rows.Count - 1) As AutoOUTItemRow
      Dim i As Integer = 0
      For Each dr As DataRow In ods.Tables(0).Rows
        If dr.RowState <> DataRowState.Deleted Then
          Dim newAutoOutItem As New AutoOUTItemRow
          newAutoOutItem.ItemCode = Common.GetString(dr(SalesModuleDtlTable.flstrItemCode))
          ' TrackNo is the line's position as text, "0", "1" and so on, and is carried through the
          ' proposal rows.
          newAutoOutItem.TrackNo = i.ToString
          newAutoOutItem.UOM = Common.GetString(dr(SalesModuleDtlTable.flstrUOM))
          newAutoOutItem.Qty = Common.GetDouble(dr(SalesModuleDtlTable.fldblQty))
          _svd(i) = newAutoOutItem
        End If
        i = i + 1
      Next

      _CashSalesResult.TotalDetails = _svd

      ' A failed proposal shows strError in a message box and fails the confirmation.
      If Not AutoOUT(_CashSalesResult) Then
        MsgBox(_CashSalesResult.strError)
        b_confirmstock = False
        Return b_confirmstock
      End If

      cmd.Connection = Me.moDBsetting.DBConnection

      cmd.Parameters.Add("@intRevTxnNo", SqlDbType.Int)

      cmd.Parameters.Add("@strItemCode", SqlDbType.NVarChar)
      cmd.Parameters.Add("@strUOM", SqlDbType.NVarChar)
      cmd.Parameters.Add("@dblRatio", SqlDbType.Float)
      cmd.Parameters.Add("@intCompanyID", SqlDbType.NVarChar)

      cmd.Parameters.Add("@strSerialNo", SqlDbType.NVarChar)
      cmd.Parameters.Add("@strLocationCode", SqlDbType.NVarChar)
      cmd.Parameters.Add("@dbReserveQty", SqlDbType.Float)
      cmd.Parameters.Add("@dbActualQty", SqlDbType.Float)
      cmd.Parameters.Add("@strStockUOM", SqlDbType.NVarChar)
      cmd.Parameters.Add("@strLotNo", SqlDbType.NVarChar)
      cmd.Parameters.Add("@strBatchNo", SqlDbType.NVarChar)
      cmd.Parameters.Add("@dtExpiryDate", SqlDbType.DateTime)
      cmd.Parameters.Add("@dtProduceDate", SqlDbType.DateTime)
      cmd.Parameters.Add("@strStockPack", SqlDbType.NVarChar)

      cmd.Parameters.Add("@OutItemCode", SqlDbType.NVarChar)
      cmd.Parameters.Add("@OutRatio", SqlDbType.Decimal)
      cmd.Parameters.Add("@OutLocationCode", SqlDbType.NVarChar)


      Dim dsCancelSalesOutTxn As DataSet = New DataSet
      dsCancelSalesOutTxn.Tables.Add("sales_stockout")
      dsCancelSalesOutTxn.Tables(0).Columns.Add("strSerialNo")
      dsCancelSalesOutTxn.Tables(0).Columns.Add("strStockItemCode")
      dsCancelSalesOutTxn.Tables(0).Columns.Add("strLocationCode")
      dsCancelSalesOutTxn.Tables(0).Columns.Add("strStockUOM")
      dsCancelSalesOutTxn.Tables(0).Columns.Add("dbActualQty", GetType(Double))
      dsCancelSalesOutTxn.Tables(0).Columns.Add("strUOM")


      For Each oitem As AutoOUTItemSerialRow In _CashSalesResult.TotalProposedDetail


        ' Adjusts one serial row of this revision matched on every proposed key, including a
        ' reserved quantity equal to the proposed quantity. For example, with dbOutQty 10,
        ' dbBalQty 0 and a quantity of 4, the row ends with 6 and 4. The row is left alone if
        ' dbOutQty would drop below 0.
        cmd.CommandText = " update IN_TXN_SERIAL set strStatus='A', dbReserveQty=0,dbOutQty=dbOutQty-@dbActualQty,dbBalQty= dbBalQty+@dbActualQty " & _
                        " where intRevTxnNo = @intRevTxnNo and strItemCode = @strItemCode and strUOM = @strUOM and dblRatio = @dblRatio and intCompanyid = @intCompanyID" & _
                        " and strSerialNo = @strSerialNo and strLocationCode = @strLocationCode and strStockUOM = @strStockUOM " & _
                        " and dbReserveQty = @dbReserveQty " & _
                        " and strLotNo=@strLotNo and strBatchNo= @strBatchNo and dtExpiryDate=@dtExpiryDate " & vbCrLf & _
                        " and dtProduceDate=@dtProduceDate " & vbCrLf & _
                        " and strStockPack=@strStockPack " & vbCrLf & _
                        " and strStatus ='A'" & vbCrLf & _
                        " and ((dbOutQty - @dbActualQty)>=0)" & vbCrLf

        cmd.Parameters("@intRevTxnNo").Value = _ConfirmInfo.intRevTxnNo
        cmd.Parameters("@strItemCode").Value = oitem.ItemCode
        cmd.Parameters("@strUOM").Value = oitem.UOM
        cmd.Parameters("@dblRatio").Value = oitem.Ratio
        cmd.Parameters("@intCompanyID").Value = _ConfirmInfo.intCompanyID
        cmd.Parameters("@strSerialNo").Value = oitem.SerialNo
        cmd.Parameters("@strLocationCode").Value = oitem.LocationCode
        cmd.Parameters("@strStockUOM").Value = oitem.StockUOM
        ' The same proposed quantity is both the reserve quantity to match and the amount moved.
        cmd.Parameters("@dbReserveQty").Value = oitem.Qty
        cmd.Parameters("@dbActualQty").Value = oitem.Qty
        cmd.Parameters("@dbActualQty").Value = oitem.Qty
        cmd.Parameters("@strLotNo").Value = oitem.LotNo
        cmd.Parameters("@strBatchNo").Value = oitem.BatchNo

        If oitem.ExpiryDate = CDate("0:00:00") Then
          cmd.Parameters("@dtExpiryDate").Value = DBNull.Value
        Else
          cmd.Parameters("@dtExpiryDate").Value = oitem.ExpiryDate
        End If
        If oitem.ManufactureDate = CDate("0:00:00") Then
          cmd.Parameters("@dtProduceDate").Value = DBNull.Value
        Else
          cmd.Parameters("@dtProduceDate").Value = oitem.ManufactureDate
        End If
        cmd.Parameters("@strStockPack").Value = oitem.StockPack

        cmd.Parameters("@OutItemCode").Value = oitem.ItemCode
        cmd.Parameters("@OutRatio").Value = oitem.Ratio
        cmd.Parameters("@OutLocationCode").Value = "CUSTOMER"

        Dim iSQLExecuted As Integer = cmd.ExecuteNonQuery

        ' Only -1 fails. A row that matched nothing returns 0 and the loop continues.
        If iSQLExecuted = -1 Then
          b_confirmstock = False
          Return b_confirmstock
        End If

        ' Each proposed row is also collected in the retrieve list passed to InsertOUTTransaction.
        Dim drCancelSalesOrderTxn As DataRow = dsCancelSalesOutTxn.Tables(0).NewRow

        drCancelSalesOrderTxn.Item("strSerialNo") = oitem.SerialNo
        drCancelSalesOrderTxn.Item("strStockItemCode") = oitem.ItemCode
        drCancelSalesOrderTxn.Item("strLocationCode") = oitem.LocationCode
        drCancelSalesOrderTxn.Item("strStockUOM") = oitem.StockUOM
        drCancelSalesOrderTxn.Item("dbActualQty") = oitem.Qty
        drCancelSalesOrderTxn.Item("strUOM") = oitem.UOM
        dsCancelSalesOutTxn.Tables(0).Rows.Add(drCancelSalesOrderTxn)

      Next

      Dim dsstockretrieve As DataSet = New DataSet

      Dim oConn As SqlClient.SqlConnection = Me.moDBsetting.DBConnection
      Dim dsAdvSearchInfo As DataSet = Common.LookupINField(oConn, piCompanyID, False, True, False)

      Dim oStockRelease As New clsStockRelease
      dsstockretrieve = oStockRelease.CreateAdditionalStockRetrieveTable

      ' Adds one extra-info row with item and location "CUSTOMER", an empty customer code, and the
      ' confirm info's operation task as the sales transaction number.
      If Not dsstockretrieve Is Nothing AndAlso dsstockretrieve.Tables.Count > 0 Then
        Dim rowAddStock As DataRow = dsstockretrieve.Tables(0).NewRow
        rowAddStock.Item("strStockItemCode") = "CUSTOMER"
        rowAddStock.Item("strLocationCode") = "CUSTOMER"
        rowAddStock.Item("Customer_Code") = ""
        rowAddStock.Item("Sales_Txn_No") = _ConfirmInfo.strOperationTask
        dsstockretrieve.Tables(0).Rows.Add(rowAddStock)
      End If

      Dim oConfirmInfo As New OUTConfirmInfo
      Dim oConfirmResult As New OUTConfirmResult


      oConfirmInfo.strUser = piCurrentUser.UserID
      oConfirmInfo.dsAddInfo = dsstockretrieve
      oConfirmInfo.dsRetrieveList = dsCancelSalesOutTxn
      oConfirmInfo.dsAdvancedSearchInfo = dsAdvSearchInfo
      oConfirmInfo.intCompanyID = _ConfirmInfo.intCompanyID
      oConfirmInfo.intAllowedDecimal = piDecimal


      Dim oOUTPO As New clsOUT

      oConfirmResult = oOUTPO.InsertOUTTransaction(oConfirmInfo, moDBsetting)

      ' A negative intRet shows the message and fails the confirmation. A Nothing result counts as
      ' success.
      If Not oConfirmResult Is Nothing AndAlso oConfirmResult.intRet < 0 Then
        MsgBox(oConfirmResult.strMsg)
        b_confirmstock = False
        Return b_confirmstock
      End If

      b_confirmstock = True

    Catch ex As SqlClient.SqlException
      b_confirmstock = False
    End Try

    Return b_confirmstock
  End Function

  ''' <summary>
  ''' Confirms a cash sales revision on one connection: inside a server transaction it first sets
  ''' the status, then takes the stock out, and commits only if both succeed. Any other strType does
  ''' nothing and returns False. The Finally always closes the connection.
  ''' </summary>
  Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean

    Dim dbSql As SqlClient.SqlCommand = Nothing
    Dim strSQLstring As StringBuilder = Nothing
    Dim IsSuccess As Boolean = False

    Try
      dbSql = New SqlClient.SqlCommand
      strSQLstring = New StringBuilder

      Select Case _ConfirmInfo.strType

        Case SalesTxnType.CashSales

          moDBsetting.OpenDB()

          dbSql.Connection = moDBsetting.DBConnection
          dbSql.CommandText = "BEGIN TRANSACTION"
          dbSql.ExecuteNonQuery()

          ' A failure in either step rolls back the status change made earlier in this transaction
          ' before returning False.
          If Not UpdateCashSalesTxnTable(_ConfirmInfo) Then
            dbSql.CommandText = "ROLLBACK TRAN"
            dbSql.ExecuteNonQuery()

            Return False
          End If

          If Not UpdateCashSalesStock(_ConfirmInfo) Then
            dbSql.CommandText = "ROLLBACK TRAN"
            dbSql.ExecuteNonQuery()

            Return False
          End If

          dbSql.CommandText = "COMMIT TRAN"
          dbSql.ExecuteNonQuery()
          IsSuccess = True

      End Select

    Catch ex As Exception
      ' On an exception the transaction is rolled back before the command is disposed.
      dbSql.CommandText = "ROLLBACK TRAN"
      dbSql.ExecuteNonQuery()

      dbSql.Dispose()
      strSQLstring = Nothing
    Finally
      moDBsetting.CloseDB()
    End Try

    Return IsSuccess

  End Function


  ''' <summary>
  ''' Returns True when the available ('A') serial balance for the item, stock UOM and company,
  ''' rounded to piDecimal places, is at least the requested quantity rounded the same way. For
  ''' example, with 2 decimals, balances 1.004 and 2 sum to 3.00, which covers 3.001 (also 3.00). A
  ''' covering total of exactly 0 still returns False.
  ''' </summary>
  Public Function IsQtyEnoughToConfirm(ByRef dbset As DBsetting, ByVal ItemCode As String, ByVal UOM As String, ByVal CompanyID As Integer, ByVal Qty As Double) As Boolean

    Dim IsEnough As Boolean = False

    Try
      Dim dbSqlCmd As SqlClient.SqlCommand

      dbSqlCmd = New SqlClient.SqlCommand

      dbset.OpenDB()
      dbSqlCmd.Connection = dbset.DBConnection
      dbSqlCmd.CommandText = "SELECT ROUND(sum(dbBalQty), " & piDecimal & ") as balQty FROM  IN_TXN_SERIAL WHERE strStatus='A' and strItemCode = @strItemCode and strStockUOM = @strStockUOM and intCompanyID = @intCompanyID group by strItemCode" & _
                        " having ROUND(SUM(dbBalQty), " & piDecimal & ") >= ROUND(@dbOutQty, " & piDecimal & ")"

      dbSqlCmd.Parameters.Add("@strItemCode", SqlDbType.NVarChar).Value = ItemCode
      dbSqlCmd.Parameters.Add("@strStockUOM", SqlDbType.NVarChar).Value = UOM
      dbSqlCmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = CompanyID
      dbSqlCmd.Parameters.Add("@dbOutQty", SqlDbType.Float).Value = Qty

      ' No row gives Nothing, which CDbl turns into 0, so the result is False.
      If CDbl(dbSqlCmd.ExecuteScalar) > 0 Then
        IsEnough = True
      End If


    Catch ex As Exception
      IsEnough = False
    Finally
      dbset.CloseDB()
    End Try


    Return IsEnough

  End Function


  ''' <summary>
  ''' Carries data between UpdateCashSalesStock, AutoOUT and AutoOUTStockProposed: TotalDetails
  ''' holds the requested lines, and TotalProposedDetail and strError hold the results.
  ''' </summary>
  Public Class AutoOUTResult
    Public strError As String = String.Empty
    Public TotalDetails() As AutoOUTItemRow
    Public TotalProposedDetail() As AutoOUTItemSerialRow
  End Class

  ''' <summary>
  ''' One requested line for the stock proposal.
  ''' </summary>
  Public Class AutoOUTItemRow
    Public ItemCode As String = String.Empty
    Public UOM As String = String.Empty
    Public Qty As Double = 0
    Public Status As String = InTxnStatus.Confirm 'used when auto out or in
    Public TrackNo As String = String.Empty 'purposes is to track_no when confirming stock
  End Class

  ''' <summary>
  ''' One proposed allocation. Its fields are copied from the proposal table's columns and then used
  ''' as the match keys of the serial update in UpdateCashSalesStock.
  ''' </summary>
  Public Class AutoOUTItemSerialRow
    Public ItemCode As String = String.Empty
    Public UOM As String = String.Empty
    Public Qty As Double = 0
    Public SerialNo As String = String.Empty
    Public TrackNo As String = String.Empty
    Public StockUOM As String = String.Empty
    Public LotNo As String = String.Empty
    Public BatchNo As String = String.Empty
    Public ExpiryDate As Date
    Public ManufactureDate As Date
    Public StockPack As String = String.Empty
    Public Ratio As Double = 0
    Public LocationCode As String = String.Empty
  End Class

End Class

' Reads and saves sales quotations on SQL Server: item pricing and tax data for quote lines, quote
' searches and loads, and saving a quote as a header row, a revision row, its item lines and its
' attachments. Callers first fill the object in memory through MasterRow, AddMasterRev,
' AddRevDetail and AttachmentTable, then call Save. Save opens the DBSetting connection, starts a
' named T-SQL transaction and runs SaveMaster, SaveMasterRev, SaveRevRelDetail and SaveAttachment
' in that order on that one connection. The read methods open and close the connection around each
' query and return a DataSet that stays empty when the query fails.
Imports System.Data.SqlClient
Imports System.Text
Imports Chronos.EStockCard.Common


Partial Public Class clsSalesQuotation

#Region "Vriables and Structure"

    ''' <summary>
    ''' Connection wrapper shared by every instance method; the read methods call OpenDB and CloseDB
    ''' around each query, while SaveMaster, SaveMasterRev, SaveRevRelDetail and SaveAttachment use
    ''' its connection as already opened by Save.
    ''' </summary>
    Private _udtDBSetting As DBsetting

    ''' <summary>
    ''' Replacing the wrapper between calls changes which database the next read or Save works on;
    ''' the constructor sets the first one.
    ''' </summary>
    Public Property DBSetting() As DBsetting
        Get
            Return _udtDBSetting
        End Get
        Set(ByVal Value As DBsetting)
            _udtDBSetting = Value
        End Set
    End Property


    ''' <summary>
    ''' Quote header as stored in SQuote_Tran_aue. SaveMaster treats strTxnNo equal to
    ''' clsSystemConstant.TxnNo.AutoTxnNo as a request for a generated quote number and intRevTxnNo
    ''' = -1 as a request for a new revision number, and writes both results back into this
    ''' structure.
    ''' </summary>
    Public Structure SalesQuoteMasterTable
        Dim strTxnNo As String
        Dim intCompanyID As Integer
        Dim intRevTxnNo As Integer

    End Structure

    ''' <summary>
    ''' One revision's header fields for SQuote_Tran_Rev_aue; SaveMasterRev saves only the first one
    ''' queued. dtReserveCol9, dtReserveCol10 and dt_expirydate left at the midnight default are
    ''' written as NULL, while dtTxnDate, dtModDate and dtRequestDeliveryDate are sent as they are.
    ''' </summary>
    Public Structure SalesQuoteRevRelTable
        Dim strRevisionNo As String
        Dim strStatus As String
        Dim dtTxnDate As DateTime
        Dim strCreator As String
        Dim strModUser As String
        Dim dtModDate As DateTime
        Dim strCustCode As String
        Dim strCustName As String
        Dim strBillTo As String
        Dim strContact As String
        Dim strTelNo As String
        Dim strFaxNo As String
        Dim strPayTerm As String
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
        Dim TxnTaxAmount As Double
        Dim intCompanyID As Integer
        Dim strReserveCol1 As String
        Dim strReserveCol2 As String
        Dim strReserveCol3 As String
        Dim strReserveCol4 As String
        Dim strReserveCol5 As String
        Dim strReserveCol6 As String
        Dim strReserveCol7 As String
        Dim strReserveCol8 As String
        Dim dtReserveCol9 As Date
        Dim dtReserveCol10 As Date
        Dim dblReservecol11 As Double
        Dim dblReservecol12 As Double
        Dim dblReservecol13 As Double
        Dim dblReservecol14 As Double
        Dim strReserveCol15 As String
        Dim cRatio As Double
        Dim dt_expirydate As Date
    End Structure

    ''' <summary>
    ''' One quote line for SQuote_Tran_Rev_Rel_MItemDetail_aue. Being a class, AddRevDetail queues a
    ''' reference, so edits to the object before Save are still written. dlbQty feeds the dblQty
    ''' column, TaxScheme the TaxCodeAutokey column and Moredesc the strRemark column; the revision
    ''' number and company stored with each line are taken from MasterRow.
    ''' </summary>
    Public Class SalesQuoteRevRelDetailTable
        Public intRevTxnNo As Integer
        Public strItemCode As String
        Public dlbQty As Double
        Public strUOM As String
        Public dblItemPrice As Double
        Public dblDiscount As Double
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
        Public TaxScheme As String
        Public TaxAmount As Double
        Public IntCompanyID As Integer
        ''' <summary>
        ''' Starts as an empty string so a line with no extra text still gives the NText parameter a
        ''' value; a Nothing value would leave that parameter without one.
        ''' </summary>
        Public Moredesc As String = String.Empty
    End Class


    ''' <summary>
    ''' Header used by all four save steps. Because it is a structure, MasterRow hands out a copy:
    ''' to change a field, read it into a variable, change it and assign it back. After a successful
    ''' Save it holds the generated quote and revision numbers.
    ''' </summary>
    Private _tblMaster As SalesQuoteMasterTable
    Public Property MasterRow() As SalesQuoteMasterTable
        Get
            Return _tblMaster
        End Get
        Set(ByVal Value As SalesQuoteMasterTable)
            _tblMaster = Value
        End Set
    End Property

    ''' <summary>
    ''' Filters for GetQuoteDetail. Every string field is trimmed there, so each must be set to at
    ''' least an empty string; an empty value means no filter on that field. The two dates filter
    ''' only when both are set.
    ''' </summary>
    Public Structure SearchQuoteCriteria
        Dim strSoNo As String
        Dim strQuoteNo As String
        Dim strCustomer As String
        Dim strStatus As String
        Dim CustomerName As String
        Dim CreatorUser As String
        Dim TxnDateFrom As Date
        Dim TxnDateTo As Date
        Dim ModUser As String
        Dim SalesPerson As String
    End Structure

    ''' <summary>
    ''' Chooses what GetTransactionMaster, GetTransactionDetail and GetTransactionAttachment load:
    ''' strType picks the query shape, intRevTxnNo the revision, and strQuoteNo with strSoNO narrow
    ''' the typeMaster query.
    ''' </summary>
    Public Class GetTxnCriteria
        Public strQuoteNo As String
        Public intRevTxnNo As Integer
        Public strType As String
        Public strSoNO As String
        Public bFlagSum As Boolean = False
    End Class


    ''' <summary>
    ''' Attachment rows for SaveAttachment; each row must carry Table_autokey, FileName, filepath
    ''' and the column named by clsSystemConstant.Column.RowState.
    ''' </summary>
    Private _tblAttachment As DataTable
    Public Property AttachmentTable() As DataTable
        Get
            Return _tblAttachment
        End Get
        Set(ByVal Value As DataTable)
            _tblAttachment = Value
        End Set
    End Property

    ''' <summary>
    ''' Pending revision headers (boxed SalesQuoteRevRelTable values) and pending line objects. They
    ''' are emptied only by ClearMasterRev and ClearRevDetail, so a second Save on the same object
    ''' writes the same queued data again unless cleared first.
    ''' </summary>
    Dim _ArraMaster As ArrayList = Nothing
    Dim _ArraDetails As ArrayList = Nothing

    ''' <summary>
    ''' Both lists are created here so the Add and Clear methods and the save steps can use them
    ''' without null checks.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        _udtDBSetting = dbSet
        _ArraMaster = New ArrayList
        _ArraDetails = New ArrayList
    End Sub

    ''' <summary>
    ''' The structure is copied when it is boxed into the list, so changing the caller's variable
    ''' afterwards does not change what SaveMasterRev writes.
    ''' </summary>
    Public Sub AddMasterRev(ByVal _Row As SalesQuoteRevRelTable)
        Me._ArraMaster.Add(_Row)
    End Sub

    Public Sub AddRevDetail(ByVal _Row As SalesQuoteRevRelDetailTable)
        Me._ArraDetails.Add(_Row)
    End Sub

    ''' <summary>
    ''' Call before re-queuing lines for another save; otherwise the old lines stay queued and are
    ''' inserted again.
    ''' </summary>
    Public Sub ClearRevDetail()
        Me._ArraDetails.Clear()
    End Sub
    Public Sub ClearMasterRev()
        Me._ArraMaster.Clear()
    End Sub


#End Region


    ''' <summary>
    ''' Returns pricing, discount and tax data for a list of items as set up for one customer code
    ''' in VendorItemOthersCharges, in table tblItem. If that query succeeds with no rows, it
    ''' returns GetSOQuoteItemInfobyItemCode's result instead. strItemCode goes straight into an IN
    ''' list, so it must already be a comma-separated list of quoted codes such as 'A1','B2'.
    ''' </summary>
    Public Function GetSOQuoteItemInfobyItemCodeByCustomer(ByVal company_id As Integer, ByVal strItemCode As String, ByVal CustomerCode As String, Optional ByVal UOM As String = Nothing) As DataSet
        Dim objDA As SqlClient.SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing

        Try
            objDA = New SqlClient.SqlDataAdapter
            objDS = New DataSet
            strSQL = New StringBuilder

            strSQL.Append("SELECT mc.defPurchasePrice,vic.CustomerCode, vic.uom as 'uom',")
            ' @UOM appears in the SQL text only in this branch, which is why the parameter is
            ' added further down only when UOM is given.
            If Not UOM Is Nothing Then
                strSQL.Append("	ROUND(ISNULL(vic.disc,ISNULL(itemDisc.disc,0)) / ISNULL(@UOM,1),4) 'Disc' ,")
            Else
                strSQL.Append("	ROUND(ISNULL(vic.disc,ISNULL(itemDisc.disc,0)),4) 'Disc' ,")
            End If
            strSQL.Append("	MC.itemCode,mc.Description,'' AS SpecialInstruction,")
            strSQL.Append("	TaxCode.Code as 'Tax',(Select Code from TaxScheme where TaxScheme.inttaxSchemeID = vic.taxscheme ) as TaxScheme,")
            ' Each discount-type column prefers the customer-specific value, then the
            ' VendorItemPriceDiscount value for the same item and vendor, then 0, rounded to 4
            ' places. Example: vic.campaign NULL and itemDisc.campaign 2.5 gives 2.5; both NULL
            ' gives 0.
            strSQL.Append("	ROUND(ISNULL(vic.campaign,ISNULL(itemDisc.campaign,0)),4) 'campaign' ,")
            strSQL.Append("	ROUND(ISNULL(vic.trade,ISNULL(itemDisc.trade,0)),4) 'trade' ,")
            strSQL.Append("	ROUND(ISNULL(vic.promotion,ISNULL(itemDisc.promotion,0)),4) 'promotion' ,")
            strSQL.Append("	ROUND(ISNULL(vic.rebate,ISNULL(itemDisc.rebate,0)),4) 'Rebate' ,")
            strSQL.Append("	ROUND(ISNULL(vic.deal,ISNULL(itemDisc.deal,0)),4) 'deal' ,")
            strSQL.Append("	ROUND(ISNULL(defPurchasePrice,0),4) as defPurchasePrice1, ROUND(ISNULL(defPurchasePrice,0),4) as defPurchasePrice2, ROUND(ISNULL(defPurchasePrice,0),4) as defPurchasePrice3,")
            ' UOMLatePP is the itemPrice of the highest version in ItemPurchasePrice for the item,
            ' or 0 when the item has none; the three defPurchasePrice columns all carry the same
            ' rounded default price.
            strSQL.Append("	ROUND(ISNULL((SELECT TOP 1 itemPrice FROM ItemPurchasePrice PP WHERE PP.itemCode=MC.itemCode ORDER BY version DESC),0),4) as UOMLatePP ")
            strSQL.Append("FROM itemMaster MC ")
            ' INNER JOIN: an item with no VendorItemOthersCharges row for this customer drops out,
            ' and when none of the listed items match, the general lookup below takes over.
            strSQL.Append("INNER JOIN VendorItemOthersCharges vic ON vic.itemcode = MC.itemcode ")
            ' The tax code is matched on the item's purchase currency and company and on either
            ' the given UOM or the item's own purchase UOM; the LEFT JOIN keeps the item with a
            ' NULL Tax when nothing matches.
            strSQL.Append("LEFT OUTER JOIN TaxCode ON TaxCode.PurchaseCurrencyCode = MC.PurchaseCurrencyCode AND TaxCode.intCompanyID = '" & company_id & "' ")
            If Not UOM Is Nothing Then
                strSQL.Append("AND TaxCode.PurchaseUOM = '" & ReplaceQuote(UOM).ToUpper().Trim() & "' ")
            Else
                strSQL.Append("AND TaxCode.PurchaseUOM = MC.PurchaseUOM ")
            End If
            strSQL.Append("LEFT JOIN (SELECT * FROM VendorItemPriceDiscount WHERE VendorItemPriceDiscount.intCompanyID = '" & company_id & "' ) itemDisc ON itemDisc.itemcode = mc.itemcode AND itemDisc.vendorcode = vic.vendorcode Where vic.intCompanyID = " & company_id & "")
            ' The customer code is upper-cased and trimmed before it is placed in the text, so an
            ' input of ' c001 ' is sent as 'C001'.
            strSQL.Append(" AND vic.vendorcode = '" & ReplaceQuote(CustomerCode).ToUpper().Trim() & "' ")
            strSQL.Append("AND  MC.itemCode in ( " & strItemCode & " ) ")
            strSQL.Append("ORDER BY MC.itemCode DESC")

            ' The connection is opened only for this query and closed right after the Fill.
            _udtDBSetting.OpenDB()

            objDA.SelectCommand = New SqlClient.SqlCommand
            objDA.SelectCommand.Connection = _udtDBSetting.DBConnection
            objDA.SelectCommand.CommandText = strSQL.ToString()
            If Not UOM Is Nothing Then objDA.SelectCommand.Parameters.AddWithValue("@UOM", UOM)
            objDA.Fill(objDS, "tblItem")

            objDA.Dispose()
            _udtDBSetting.CloseDB()

            strSQL = Nothing
            ' Fallback for an empty result: UOM is passed on only when it was given, so the
            ' general lookup builds the same UOM-dependent SQL as this one did.
            If objDS.Tables.Contains("tblItem") AndAlso objDS.Tables("tblItem").Rows.Count = 0 Then
                objDS = New DataSet
                If UOM IsNot Nothing Then
                    objDS = GetSOQuoteItemInfobyItemCode(company_id, strItemCode, UOM)
                Else
                    objDS = GetSOQuoteItemInfobyItemCode(company_id, strItemCode)
                End If

            End If

        Catch ex As Exception
            ' On any failure the adapter is disposed, the connection closed and objDS returned as
            ' it stood, usually without tblItem; no fallback is tried in that case.
            objDA.Dispose()
            _udtDBSetting.CloseDB()

            strSQL = Nothing
        End Try

        Return objDS
    End Function

    ''' <summary>
    ''' Shared check for whether the revision has a row in GRN_tran_rev_aue for which the database
    ''' function dbo.IsSalesQuoteStillOpen returns 1. A count of zero gives False, any higher count
    ''' True, and any exception False. The Finally closes the connection on every path, including
    ''' after the Return inside the Try.
    ''' </summary>
    Public Shared Function IsSalesQuoteStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean

        Dim ReturnBool As Boolean = False
        Try

            dbset.OpenDB()

            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = dbset.DBConnection

            ' RevTxnNo is an Integer, so only digits can reach this quoted literal; SQL Server
            ' converts it back for the comparison.
            cmd.CommandText = "Select Count(intRevTxnNo) From GRN_tran_rev_aue Where intRevTxnNo = '" & RevTxnNo & "' " & _
                            "AND dbo.IsSalesQuoteStillOpen(intRevTxnNo) = 1 "

            If Common.GetInteger(cmd.ExecuteScalar()) = 0 Then
                'no connected and matched sales order still open
                ReturnBool = False
            Else
                ReturnBool = True
            End If

            Return ReturnBool

        Catch ex As Exception
            Return False
        Finally
            dbset.CloseDB()
        End Try
    End Function

    ''' <summary>
    ''' General item lookup, used on its own and as the fallback of the customer-specific one. It
    ''' reads itemMaster alone, takes discounts from VendorItemPriceDiscount for the item's own
    ''' vendorCode within the company, else 0, and fills tblItem. strItemCode must be a ready
    ''' comma-separated list of quoted codes for the IN clause.
    ''' </summary>
    Public Function GetSOQuoteItemInfobyItemCode(ByVal company_id As Integer, ByVal strItemCode As String, Optional ByVal UOM As String = Nothing) As DataSet
        Dim objDA As SqlClient.SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing

        Try
            objDA = New SqlClient.SqlDataAdapter
            objDS = New DataSet
            strSQL = New StringBuilder

            strSQL.Append("SELECT mc.defPurchasePrice, ")
            If Not UOM Is Nothing Then
                strSQL.Append("	ROUND(ISNULL(itemDisc.disc,0) / ISNULL(@UOM,1),4) 'Disc' ,")
            Else
                strSQL.Append("	ROUND(ISNULL(itemDisc.disc,0),4) 'Disc' ,")
            End If
            strSQL.Append("	MC.itemCode,mc.Description,'' AS SpecialInstruction,")
            ' The tax scheme here comes from the item master's salesTaxscheme and is returned
            ' under that column name, not as TaxScheme, so callers that handle both lookups must
            ' read either column name.
            strSQL.Append("	TaxCode.Code as 'Tax',(Select Code from TaxScheme where TaxScheme.inttaxSchemeID = mc.salesTaxscheme ) as salesTaxscheme,")
            strSQL.Append("	ROUND(ISNULL(itemDisc.campaign,0),4) 'campaign' ,")
            strSQL.Append("	ROUND(ISNULL(itemDisc.trade,0),4) 'trade' ,")
            strSQL.Append("	ROUND(ISNULL(itemDisc.promotion,0),4) 'promotion' ,")
            strSQL.Append("	ROUND(ISNULL(itemDisc.rebate,0),4) 'Rebate' ,")
            strSQL.Append("	ROUND(ISNULL(itemDisc.deal,0),4) 'deal' ,")
            strSQL.Append("	ROUND(ISNULL(defPurchasePrice,0),4) as defPurchasePrice1, ROUND(ISNULL(defPurchasePrice,0),4) as defPurchasePrice2, ROUND(ISNULL(defPurchasePrice,0),4) as defPurchasePrice3,")
            strSQL.Append("	ROUND(ISNULL((SELECT TOP 1 itemPrice FROM ItemPurchasePrice PP WHERE PP.itemCode=MC.itemCode ORDER BY version DESC),0),4) as UOMLatePP ")
            ' LEFT OUTER JOIN keeps listed items that have no matching tax code, with a NULL Tax
            ' column.
            strSQL.Append("FROM itemMaster MC LEFT OUTER JOIN TaxCode ON TaxCode.PurchaseCurrencyCode = MC.PurchaseCurrencyCode ")
            If Not UOM Is Nothing Then
                strSQL.Append("AND TaxCode.PurchaseUOM = '" & ReplaceQuote(UOM.ToUpper().Trim()) & "' ")
            Else
                strSQL.Append("AND TaxCode.PurchaseUOM = MC.PurchaseUOM ")
            End If
            strSQL.Append(" ")
            ' Discount rows are limited to the company before the join; the item's own vendorCode
            ' decides whose discount applies.
            strSQL.Append("LEFT JOIN (SELECT * FROM VendorItemPriceDiscount WHERE VendorItemPriceDiscount.intCompanyID = '" & company_id & "' ) itemDisc ON itemDisc.itemcode = mc.itemcode AND itemDisc.vendorcode = MC.vendorCode ")
            ' Here company_id restricts only the discount rows; the item list itself is selected
            ' by code alone.
            strSQL.Append("Where MC.itemCode in ( " & strItemCode & " ) ")
            strSQL.Append("ORDER BY MC.itemCode DESC")

            _udtDBSetting.OpenDB()

            objDA.SelectCommand = New SqlClient.SqlCommand
            objDA.SelectCommand.Connection = _udtDBSetting.DBConnection
            objDA.SelectCommand.CommandText = strSQL.ToString()
            ' Added under the same condition that put @UOM into the SQL text above.
            If Not UOM Is Nothing Then objDA.SelectCommand.Parameters.AddWithValue("@UOM", UOM)
            objDA.Fill(objDS, "tblItem")

            objDA.Dispose()
            _udtDBSetting.CloseDB()

            strSQL = Nothing

        Catch ex As Exception
            ' Errors are caught here; the caller gets the DataSet as it stood, usually without
            ' tblItem.
            objDA.Dispose()
            _udtDBSetting.CloseDB()

            strSQL = Nothing
        End Try

        Return objDS
    End Function
#Region "Transaction"
    ''' <summary>
    ''' Searches quote headers of one company and returns them in tblTxnList, adding one exact-match
    ''' AND condition per non-empty criterion to a fixed join of quote, revision, linked sales order
    ''' and customer tables.
    ''' </summary>
    Public Function GetQuoteDetail(ByVal company_id As Integer, ByVal SearchQuoteCriteria As SearchQuoteCriteria) As DataSet
        Dim objDA As SqlClient.SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing
        Dim strMainSQL As String

        Try
            objDA = New SqlClient.SqlDataAdapter
            objDS = New DataSet
            strSQL = New StringBuilder

            strMainSQL = String.Empty

            ' Each value is trimmed only for the emptiness test; the untrimmed value is what gets
            ' compared, so surrounding spaces in input must match the stored text.
            If SearchQuoteCriteria.strSoNo.Trim <> String.Empty Then
                strMainSQL += " AND SO.strSoNum = '" & ReplaceQuote(SearchQuoteCriteria.strSoNo) & "' "
            End If
            If SearchQuoteCriteria.strCustomer.Trim <> String.Empty Then
                strMainSQL += " AND STR.strCustCode = '" & ReplaceQuote(SearchQuoteCriteria.strCustomer) & "' "
            End If

            If SearchQuoteCriteria.strQuoteNo.Trim <> String.Empty Then
                strMainSQL += " AND ST.strTxnNo = '" & ReplaceQuote(SearchQuoteCriteria.strQuoteNo) & "' "
            End If
            If SearchQuoteCriteria.strStatus.Trim <> String.Empty Then
                strMainSQL += " AND STR.strStatus = '" & ReplaceQuote(SearchQuoteCriteria.strStatus) & "' "
            End If

            If SearchQuoteCriteria.CustomerName.Trim <> String.Empty Then
                strMainSQL += " AND CM.strName = '" & ReplaceQuote(SearchQuoteCriteria.CustomerName) & "' "
            End If

            If SearchQuoteCriteria.CreatorUser.Trim <> String.Empty Then
                strMainSQL += " AND STR.strCreator = '" & ReplaceQuote(SearchQuoteCriteria.CreatorUser) & "' "
            End If
            If SearchQuoteCriteria.ModUser.Trim <> String.Empty Then
                strMainSQL += " AND STR.strModUser = '" & ReplaceQuote(SearchQuoteCriteria.ModUser) & "' "
            End If

            If SearchQuoteCriteria.SalesPerson.Trim <> String.Empty Then
                strMainSQL += " AND STR.strSalesRep = '" & ReplaceQuote(SearchQuoteCriteria.SalesPerson) & "' "
            End If

            ' The date range applies only when both ends differ from the midnight time-only value
            ' an unassigned Date holds. The upper bound gets ' 23:59:59' appended, so a range from
            ' day A to day B also includes transactions stamped late on day B.
            If IsDate(SearchQuoteCriteria.TxnDateFrom) AndAlso IsDate(SearchQuoteCriteria.TxnDateTo) AndAlso SearchQuoteCriteria.TxnDateFrom <> CDate("#12:00:00 AM#") AndAlso _
               SearchQuoteCriteria.TxnDateTo <> CDate("#12:00:00 AM#") Then
                strMainSQL += " AND STR.dtTxnDate BETWEEN '" & Format(SearchQuoteCriteria.TxnDateFrom, gc_SQLDateFormat) & "' AND '" & Format(SearchQuoteCriteria.TxnDateTo, gc_SQLDateFormat) & " 23:59:59' "
            End If

            '-------------------- databind grid

            strSQL.Append("SELECT DISTINCT ST.strTxnNo AS strQuoteNo, STR.strStatus AS RefNo, SO.strSoNum AS SONo, STR.strCustCode AS strCustCode, CM.strName AS strCustName, STR.strCreator AS strCreator, STR.strModUser AS strModUser, ")
            ' NetAmount is converted to numeric(10,2), which rounds to two decimals, e.g. 1234.567
            ' becomes 1234.57.
            strSQL.Append("STR.strStatus AS strStatus, STR.dtTxnDate AS dtTxnDate, STR.strPriceTaxType, ST.intRevTxnNo, convert(numeric(10,2),STR.dblNetAmount) as NetAmount, STR.strCurrency ")
            ' The LEFT OUTER JOINs keep quotes with no revision, sales order or customer row;
            ' DISTINCT removes duplicate result rows the joins can produce.
            strSQL.Append(" FROM SQuote_Tran_aue AS ST LEFT OUTER JOIN SQuote_Tran_Rev_aue AS STR ON ST.intRevTxnNo = STR.intRevTxnNo LEFT OUTER JOIN SOrder_Tran_aue AS SOT ON SOT.strTxnNo = ST.strSOTxnNo ")
            strSQL.Append("LEFT OUTER JOIN SOrder_Tran_Rev_aue AS SOTR ON SOTR.intRevTxnNo = SOT.intRevTxnNo LEFT OUTER JOIN CustMast AS CM ON STR.strCustCode = CM.strCode ")
            ' company_id is always applied; the optional conditions follow it, each starting with
            ' AND.
            strSQL.Append("LEFT OUTER JOIN Sorder AS SO ON SOT.strTxnNo = SO.strTxnNo WHERE ST.intCompanyID=" & company_id & "")

            ' With no criteria set, every quote of the company is returned.
            If strMainSQL.Trim() <> String.Empty Then strSQL.Append(strMainSQL)

            _udtDBSetting.OpenDB()

            objDA.SelectCommand = New SqlClient.SqlCommand
            objDA.SelectCommand.Connection = _udtDBSetting.DBConnection
            objDA.SelectCommand.CommandText = strSQL.ToString()
            objDA.Fill(objDS, "tblTxnList")

            objDA.Dispose()
            _udtDBSetting.CloseDB()

            strSQL = Nothing
        Catch ex As Exception
            objDA.Dispose()
            _udtDBSetting.CloseDB()
            strSQL = Nothing
        End Try
        Return objDS
    End Function

    ''' <summary>
    ''' Shared lookup of every quote number with its current revision number for one company, in
    ''' tblSQuote_Tran_Rev_aue. The INNER JOIN drops headers whose revision row does not exist. The
    ''' connection comes in as a parameter because there is no instance.
    ''' </summary>
    Public Shared Function Lookup_Quote(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet
        Dim objDA As SqlClient.SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing

        Try
            objDA = New SqlClient.SqlDataAdapter
            objDS = New DataSet
            strSQL = New StringBuilder

            strSQL.Append("SELECT DISTINCT strTxnNo AS strQuoteNo,STR.intRevTxnNo ")
            strSQL.Append(" FROM SQuote_Tran_aue AS ST ")
            strSQL.Append("INNER JOIN SQuote_Tran_Rev_aue AS STR ON ST.intRevTxnNo = STR.intRevTxnNo ")
            strSQL.Append("WHERE ST.intCompanyID='" & company_id & "' ")

            dbset.OpenDB()

            objDA.SelectCommand = New SqlClient.SqlCommand
            objDA.SelectCommand.Connection = dbset.DBConnection
            objDA.SelectCommand.CommandText = strSQL.ToString()
            objDA.Fill(objDS, "tblSQuote_Tran_Rev_aue")

            objDA.Dispose()
            dbset.CloseDB()

            strSQL = Nothing
        Catch ex As Exception
            objDA.Dispose()
            dbset.CloseDB()
            strSQL = Nothing
        End Try
        Return objDS
    End Function

    ''' <summary>
    ''' Replaces the caller's DataSet, passed ByRef, with a new one holding an empty tblMaster
    ''' shaped after the header and revision fields. Columns added without a type are String; the
    ''' numeric, date and Boolean ones are typed so bound controls and later reads get typed values.
    ''' </summary>
    Public Shared Sub FillSalesQuoteMasterScheme(ByRef ds As DataSet)

        ds = Nothing
        ds = New DataSet

        ds.Tables.Add("tblMaster")
        ds.Tables("tblMaster").Columns.Add("strTxnNo")
        ds.Tables("tblMaster").Columns.Add("intCompanyID")
        ds.Tables("tblMaster").Columns("intCompanyID").DataType = GetType(Integer)
        ds.Tables("tblMaster").Columns.Add("intRevTxnNo")

        ds.Tables("tblMaster").Columns.Add("strStatus")
        ds.Tables("tblMaster").Columns.Add("dtTxnDate")
        ds.Tables("tblMaster").Columns("dtTxnDate").DataType = GetType(System.DateTime)

        ds.Tables("tblMaster").Columns.Add("strCustCode")
        ds.Tables("tblMaster").Columns.Add("strCustName")
        ds.Tables("tblMaster").Columns.Add("strBillTo")
        ds.Tables("tblMaster").Columns.Add("strContact")
        ds.Tables("tblMaster").Columns.Add("strTelNo")
        ds.Tables("tblMaster").Columns.Add("strFaxNo")
        ds.Tables("tblMaster").Columns.Add("strPayTerm")
        ds.Tables("tblMaster").Columns.Add("strSalesRep")
        ds.Tables("tblMaster").Columns.Add("strCurrency")
        ds.Tables("tblMaster").Columns.Add("strShipTo")
        ds.Tables("tblMaster").Columns.Add("bShipToSame")
        ds.Tables("tblMaster").Columns("bShipToSame").DataType = GetType(Boolean)
        ' New rows start with bShipToSame False rather than DBNull.
        ds.Tables("tblMaster").Columns("bShipToSame").DefaultValue = False

        ds.Tables("tblMaster").Columns.Add("dtRequestDeliveryDate")
        ds.Tables("tblMaster").Columns("dtRequestDeliveryDate").DataType = GetType(System.DateTime)
        ds.Tables("tblMaster").Columns.Add("intPriceScheme")
        ds.Tables("tblMaster").Columns("intPriceScheme").DataType = GetType(Integer)
        ds.Tables("tblMaster").Columns.Add("intTaxScheme")
        ds.Tables("tblMaster").Columns("intTaxScheme").DataType = GetType(Integer)
        ds.Tables("tblMaster").Columns.Add("strRemark")
        ds.Tables("tblMaster").Columns.Add("dblDeliveryCharges")
        ds.Tables("tblMaster").Columns("dblDeliveryCharges").DataType = GetType(Double)
        ds.Tables("tblMaster").Columns.Add("dblLessDeposit")
        ds.Tables("tblMaster").Columns("dblLessDeposit").DataType = GetType(Double)

        ds.Tables("tblMaster").Columns.Add("dblNetAmount")
        ds.Tables("tblMaster").Columns("dblNetAmount").DataType = GetType(Double)

        'Column to store the Currency Ratio
        ds.Tables("tblMaster").Columns.Add("cRatio")
        ds.Tables("tblMaster").Columns("cRatio").DataType = GetType(Double)

        ds.Tables("tblMaster").Columns.Add("strReserveCol1")
        ds.Tables("tblMaster").Columns.Add("strReserveCol2")
        ds.Tables("tblMaster").Columns.Add("strReserveCol3")
        ds.Tables("tblMaster").Columns.Add("strReserveCol4")
        ds.Tables("tblMaster").Columns.Add("strReserveCol5")
        ds.Tables("tblMaster").Columns.Add("strReserveCol6")
        ds.Tables("tblMaster").Columns.Add("strReserveCol7")
        ds.Tables("tblMaster").Columns.Add("strReserveCol8")
        ds.Tables("tblMaster").Columns.Add("dtReserveCol9")
        ds.Tables("tblMaster").Columns("dtReserveCol9").DataType = GetType(System.DateTime)
        ds.Tables("tblMaster").Columns.Add("dtReserveCol10")
        ds.Tables("tblMaster").Columns("dtReserveCol10").DataType = GetType(System.DateTime)


        ds.Tables("tblMaster").Columns.Add("dblReservecol11")
        ds.Tables("tblMaster").Columns("dblReservecol11").DataType = GetType(Double)
        ds.Tables("tblMaster").Columns.Add("dblReservecol12")
        ds.Tables("tblMaster").Columns("dblReservecol12").DataType = GetType(Double)
        ds.Tables("tblMaster").Columns.Add("dblReservecol13")
        ds.Tables("tblMaster").Columns("dblReservecol13").DataType = GetType(Double)
        ds.Tables("tblMaster").Columns.Add("dblReservecol14")
        ds.Tables("tblMaster").Columns("dblReservecol14").DataType = GetType(Double)
        ds.Tables("tblMaster").Columns.Add("strReserveCol15")

    End Sub

    ''' <summary>
    ''' Same pattern for an empty tblDetail: the caller's DataSet is replaced and only the listed
    ''' columns are typed, the rest being String. It also has tax and net amount columns;
    ''' SaveRevRelDetail does not read this table but the queued SalesQuoteRevRelDetailTable
    ''' objects.
    ''' </summary>
    Public Shared Sub FillSalesQuoteDetailScheme(ByRef ds As DataSet)

        ds = Nothing
        ds = New DataSet

        ds.Tables.Add("tblDetail")
        ' The typed overload of Columns.Add sets the type in one step; the later DataType
        ' assignments do the same after an untyped Add.
        ds.Tables("tblDetail").Columns.Add("intRevTxnNo", GetType(Integer))
        ds.Tables("tblDetail").Columns.Add("strItemCode")
        ds.Tables("tblDetail").Columns.Add("dblQty")
        ds.Tables("tblDetail").Columns.Add("strUOM")
        ds.Tables("tblDetail").Columns.Add("dblItemPrice")
        ds.Tables("tblDetail").Columns.Add("dblDiscount", GetType(Double))
        ds.Tables("tblDetail").Columns.Add("dblLineTotal")
        ds.Tables("tblDetail").Columns.Add("dblLocalLineTotal")
        ds.Tables("tblDetail").Columns("dblLocalLineTotal").DataType = GetType(Double)
        ds.Tables("tblDetail").Columns.Add("strFromCurr")
        ds.Tables("tblDetail").Columns.Add("strToCurr")
        ds.Tables("tblDetail").Columns.Add("dblCurrRatio")
        ds.Tables("tblDetail").Columns.Add("dblTaxAmount", GetType(Double))
        ds.Tables("tblDetail").Columns.Add("dblLocalTaxAmount", GetType(Double))
        ds.Tables("tblDetail").Columns.Add("strTaxScheme")
        ds.Tables("tblDetail").Columns.Add("dblNetAmount", GetType(Double))
        ds.Tables("tblDetail").Columns.Add("dblLocalNetAmount", GetType(Double))
        ds.Tables("tblDetail").Columns.Add("dblReserveCol1")
        ds.Tables("tblDetail").Columns("dblReserveCol1").DataType = GetType(Double)
        ds.Tables("tblDetail").Columns.Add("dblReserveCol2")
        ds.Tables("tblDetail").Columns("dblReserveCol2").DataType = GetType(Double)
        ds.Tables("tblDetail").Columns.Add("strReserveCol3")
        ds.Tables("tblDetail").Columns.Add("strReserveCol4")
        ds.Tables("tblDetail").Columns.Add("strReserveCol5")


    End Sub


    ''' <summary>
    ''' Lists the attachments whose Table_autokey equals the criteria's revision number, in
    ''' tblAttachment; on failure the DataSet comes back without that table.
    ''' </summary>
    Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim objDA As SqlClient.SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing

        Try
            objDA = New SqlClient.SqlDataAdapter
            objDS = New DataSet
            strSQL = New StringBuilder

            strSQL.Append("Select autokey, Table_autokey, FileName, filepath From TxnAttachment ")
            strSQL.Append("Where Table_autokey = " & TxnCriteria.intRevTxnNo & " ")

            _udtDBSetting.OpenDB()

            objDA.SelectCommand = New SqlClient.SqlCommand
            objDA.SelectCommand.Connection = _udtDBSetting.DBConnection
            objDA.SelectCommand.CommandText = strSQL.ToString()
            objDA.Fill(objDS, "tblAttachment")

            objDA.Dispose()
            _udtDBSetting.CloseDB()

            strSQL = Nothing

        Catch ex As Exception
            objDA.Dispose()
            _udtDBSetting.CloseDB()

            strSQL = Nothing
        End Try
        Return objDS
    End Function


    ''' <summary>
    ''' Loads one quote revision into tblTransaction. typeMaster returns the stored revision fields
    ''' with the customer name; typeMasterInfo returns a column list built by clsCustomInfoOp,
    ''' joined with sales order and currency rate data. Any other strType leaves the command text
    ''' empty, so the Fill throws and the caught error yields an empty DataSet.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim objDA As SqlClient.SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing
        Dim strMainSQL As String

        Try
            objDA = New SqlClient.SqlDataAdapter
            objDS = New DataSet
            strSQL = New StringBuilder

            strMainSQL = String.Empty

            Select Case TxnCriteria.strType
                Case clsSystemConstant.TxnIntegerType.typeMaster
                    ' The filter goes after the revision's WHERE (strMainSQL, appended below).
                    If TxnCriteria.strSoNO.Trim() = String.Empty Then
                        ' With no sales order number only the quote number narrows the revision;
                        ' strSoNO must still be a non-Nothing string because it is trimmed first.
                        ' With one, both numbers must match.
                        strMainSQL = "AND ST.strTxnNo = '" & ReplaceQuote(TxnCriteria.strQuoteNo) & "' "
                    Else
                        strMainSQL = "AND ST.strSoNum = '" & ReplaceQuote(TxnCriteria.strSoNO) & "' AND ST.strTxnNo = '" & ReplaceQuote(TxnCriteria.strQuoteNo) & "' "
                    End If


                    strSQL.Append("SELECT DISTINCT ST.strTxnNo,ST.strSoNum,ST.intCompanyID, STR.intRevTxnNo, STR.strRevisionNo, STR.strStatus, STR.dtTxnDate, ")
                    strSQL.Append("STR.strCreator as strCreator, STR.strModUser as strModUser, STR.datModDate, STR.strCustCode, CM.strName as strCustName, ")
                    strSQL.Append("STR.strBillTo, STR.strContact, STR.strTelNo, STR.strFaxNo, STR.strPayTerm, STR.strSalesRep,  STR.strCurrency, STR.strShipTo, STR.bShipToSame, ")
                    strSQL.Append("STR.dtRequestDeliveryDate, STR.intPriceScheme, STR.intTaxScheme, STR.strRemark, STR.dblDeliveryCharges, STR.dblLessDeposit, STR.dblNetAmount, STR.TxnTaxAmount, STR.intCompanyID, STR.cRatio, ")
                    strSQL.Append("STR.strReserveCol1, STR.strReserveCol2, STR.strReserveCol3, STR.strReserveCol4, STR.strReserveCol5, STR.strReserveCol6, STR.strReserveCol7, STR.strReserveCol8, ")
                    strSQL.Append("STR.dtReserveCol9, STR.dtReserveCol10, STR.dt_expirydate, STR.dblReservecol11, STR.dblReservecol12, STR.dblReservecol13, STR.dblReservecol14, STR.strReserveCol15 ")
                    strSQL.Append("FROM SQuote_Tran_aue AS ST INNER JOIN SQuote_Tran_Rev_aue AS STR ON ST.intRevTxnNo = STR.intRevTxnNo ")
                    strSQL.Append("LEFT OUTER JOIN CustMast AS CM ON STR.strCustCode = CM.strCode LEFT OUTER JOIN SORder AS SO ON SO.strTxnno = ST.strSOTxnNo ")
                    ' The revision number selects the row and strMainSQL then narrows it, so a
                    ' mismatching quote number returns no rows even for an existing revision.
                    strSQL.Append("Where ST.intRevTxnNo = " & TxnCriteria.intRevTxnNo & " ")
                    strSQL.Append(strMainSQL)

                Case clsSystemConstant.TxnIntegerType.typeMasterInfo


                    ' The SELECT list comes from clsCustomInfoOp after it is given the revision
                    ' alias STR, so the columns returned depend on that class rather than on this
                    ' query.
                    Dim objCustomInfoOp As New clsCustomInfoOp
                    objCustomInfoOp.RestoreCustomLName("STR")
                    objCustomInfoOp.ReserveColStr("STR")
                    Dim strColumns As String = objCustomInfoOp.GetColStrBuilderAs()

                    strSQL.Append("SELECT DISTINCT " & strColumns & " ")
                    strSQL.Append("FROM SQuote_Tran_aue AS ST ")
                    strSQL.Append("INNER JOIN SQuote_Tran_Rev_aue AS STR ON ST.intRevTxnNo = STR.intRevTxnNo ")
                    strSQL.Append("LEFT OUTER JOIN CustMast AS CM ON STR.strCustCode = CM.strCode ")
                    strSQL.Append("LEFT OUTER JOIN SOrder_Tran_aue AS SOT ")
                    strSQL.Append("ON SOT.strTxnNo = ST.strSOTxnNo ")
                    strSQL.Append("LEFT OUTER JOIN SOrder_Tran_Rev_aue AS SOTR ")
                    strSQL.Append("ON SOTR.intRevTxnNo = SOT.intRevTxnNo ")
                    ' The converter row is matched from the revision currency to the customer's
                    ' currency ID and limited to the conversion transaction that
                    ' dbo.getLastCurrencyExDate picks for the linked sales order; LEFT JOIN keeps
                    ' the quote when no rate row exists.
                    strSQL.Append("LEFT OUTER JOIN MCurrency AS TRP_Currency_Converter ")
                    strSQL.Append("ON TRP_Currency_Converter.strFromCurrCode = STR.strCurrency ")
                    strSQL.Append("AND Cast(TRP_Currency_Converter.strToCurrCode as varchar) = CM.intCurrencyID ")
                    strSQL.Append("AND TRP_Currency_Converter.strCurrConvTxnNo = dbo.getLastCurrencyExDate(STR.strCurrency, ST.strSOTxnNo, 'VI') ")
                    strSQL.Append("Where ST.intRevTxnNo = " & TxnCriteria.intRevTxnNo & " ")

            End Select

            _udtDBSetting.OpenDB()

            objDA.SelectCommand = New SqlClient.SqlCommand
            objDA.SelectCommand.Connection = _udtDBSetting.DBConnection
            objDA.SelectCommand.CommandText = strSQL.ToString()
            ' Both query shapes fill a table with the same name, so callers read tblTransaction
            ' whichever strType they asked for.
            objDA.Fill(objDS, "tblTransaction")

            objDA.Dispose()
            _udtDBSetting.CloseDB()

            strSQL = Nothing

        Catch ex As Exception
            objDA.Dispose()
            _udtDBSetting.CloseDB()

            strSQL = Nothing
        End Try
        Return objDS
    End Function

    ''' <summary>
    ''' Loads line data for one revision into tblTransaction. typeDetail returns each stored line;
    ''' typeDetailSummary returns lines grouped by item, UOM, price and currency with quantities
    ''' summed. Any other strType ends with an empty DataSet, as in GetTransactionMaster.
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim objDA As SqlClient.SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing
        Dim strMainSQL As String

        Try
            objDA = New SqlClient.SqlDataAdapter
            objDS = New DataSet
            strSQL = New StringBuilder

            strMainSQL = String.Empty
            Select Case TxnCriteria.strType
                Case clsSystemConstant.TxnIntegerType.typeDetail
                    strSQL.Append("SELECT STD.autokey, ST.strTxnNo, STR.intRevTxnNo, ")
                    strSQL.Append("STD.strItemCode, STD.dblQty, STD.strUOM, ")
                    strSQL.Append("STD.dblItemPrice, STD.dblDiscount, STD.dblLineTotal, ")
                    strSQL.Append("STD.dblLocalLineTotal, STD.strFromCurr, STD.strToCurr, ")
                    strSQL.Append("STD.dblCurrRatio, STD.dblReserveCol1, STD.dblReserveCol2, ")
                    strSQL.Append("STD.strReserveCol3, STD.strReserveCol4, STD.strReserveCol5 ")
                    strSQL.Append("FROM SQuote_Tran_aue AS ST ")
                    strSQL.Append("INNER JOIN SQuote_Tran_Rev_aue AS STR ON ST.intRevTxnNo = STR.intRevTxnNo ")
                    strSQL.Append("INNER JOIN SQuote_Tran_Rev_Rel_MItemDetail_aue AS STD ON STR.intRevTxnNo = STD.intRevTxnNo ")
                    ' The INNER JOIN to Sorder returns lines only for a quote whose strSOTxnNo
                    ' matches a sales order row, so a quote without such a link yields no rows in
                    ' this shape.
                    strSQL.Append("INNER JOIN Sorder AS So ON ST.strSOTxnNo = So.strTxnNo ")
                    strSQL.Append("Where ST.intRevTxnNo = " & TxnCriteria.intRevTxnNo & " ")
                Case clsSystemConstant.TxnIntegerType.typeDetailSummary

                    ' For tax-inclusive revisions ('INC') the summed amount is turned into the
                    ' pre-tax figure by dividing by 1 + rate/100, after removing '%' from the rate
                    ' text. Example: 2 × 53.50 = 107 with rate '7%' gives 107 / 1.07 = 100; other
                    ' types return 107. dblTaxAmount and dblNetAmount come back as constant 0.0.
                    strSQL.Append("SELECT STR.intRevTxnNo as intSQuoteNo, STD.strItemCode as strItemCode, isNull(Sum(STD.dblQty),0) as dblQty, STD.strUOM, AVG(STD.dblItemPrice) as dblUnitPrice, " & _
                                  "CASE STR.strPriceTaxType WHEN 'INC' THEN (isNull(Sum(STD.dblItemPrice * STD.dblQty),0)) / (1 + ((CAST(REPLACE(TaxCode.Rate,'%','') AS float)/100))) ELSE " & _
                                  "isNull(Sum(STD.dblItemPrice * STD.dblQty),0) END as dblAmount, 0.0 as dblTaxAmount,0.0 as dblNetAmount ")
                    strSQL.Append("FROM SQuote_Tran_aue AS ST INNER JOIN SQuote_Tran_Rev_aue AS STR ON ST.intRevTxnNo = STR.intRevTxnNo ")
                    strSQL.Append("INNER JOIN SQuote_Tran_Rev_Rel_MItemDetail_aue AS STD ON STR.intRevTxnNo = STD.intRevTxnNo LEFT OUTER JOIN TaxCode ON TaxCode.TaxCodeAutokey = STR.intTaxScheme  ")
                    ' Grouping also includes dblItemPrice, so AVG(dblItemPrice) equals that price
                    ' and one item sold at two prices shows as two rows.
                    strSQL.Append("WHERE STD.intRevTxnNo = '" & TxnCriteria.intRevTxnNo.ToString() & "' GROUP BY STD.strItemCode, STD.strUOM, STD.dblItemPrice,STD.strFromCurr,STR.intRevTxnNo,STR.strPriceTaxType,TaxCode.Rate ")

            End Select

            _udtDBSetting.OpenDB()

            objDA.SelectCommand = New SqlClient.SqlCommand
            objDA.SelectCommand.Connection = _udtDBSetting.DBConnection
            objDA.SelectCommand.CommandText = strSQL.ToString()
            objDA.Fill(objDS, "tblTransaction")

            objDA.Dispose()
            _udtDBSetting.CloseDB()

            strSQL = Nothing

        Catch ex As Exception
            objDA.Dispose()
            _udtDBSetting.CloseDB()

            strSQL = Nothing
        End Try
        Return objDS
    End Function

#End Region
#Region "Save / Update"
    ''' <summary>
    ''' Inserts or updates the SQuote_Tran_aue header on the connection Save has already opened,
    ''' first generating the quote number and revision number when the header asks for them. Only
    ''' SqlException is caught and turned into False; other exceptions, such as a non-numeric
    ''' revision sequence value, go up to Save.
    ''' </summary>
    Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean
        Dim _result As Boolean = True

        Try

            Dim objResult As Object

            Dim insertCmd As StringBuilder = New StringBuilder
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

            Dim rtn As Integer
            Dim dtParsed As Date


            ' Auto numbering: the sequence value becomes the core of the quote number, and the
            ' finished number is written back to _tblMaster so the later steps and the caller see
            ' it.
            If _tblMaster.strTxnNo.Trim() = clsSystemConstant.TxnNo.AutoTxnNo Then
                _tblMaster.strTxnNo = Common.GetSeqByName(dbset.DBConnection, clsSystemConstant.Prefix.SalesQuote, _tblMaster.intCompanyID, Nothing)

                ' Date part: when the general format equals the full-text format, today is written
                ' in the SQL date format; when the format string itself parses as a date, today is
                ' written in that format; otherwise the format string is used as literal text.
                Dim strSqlDateFormat As String = String.Empty
                If gc_GeneralDateFormat.Equals(gc_GeneralDateFullTextFormat) Then
                    strSqlDateFormat = Today.ToString(gc_SQLDateFormat)
                ElseIf Date.TryParse(gc_GeneralDateFormat, dtParsed) Then
                    strSqlDateFormat = Today.ToString(gc_GeneralDateFormat)
                Else
                    strSqlDateFormat = gc_GeneralDateFormat
                End If

                ' Layout is [gc_TxnPrefix + FieldValueSeparator] + sequence + [DataSeparator +
                ' date part], each bracket added only when its setting is non-empty. Example: with
                ' an empty prefix and an empty date format the quote number is just the sequence
                ' value.
                Dim strPrefix As String = String.Empty
                If gc_TxnPrefix.Trim <> String.Empty Then
                    strPrefix = gc_TxnPrefix & clsSystemConstant.Separator.FieldValueSeparator
                End If
                strPrefix = strPrefix + _tblMaster.strTxnNo
                If gc_GeneralDateFormat.Trim <> String.Empty Then
                    strPrefix = strPrefix & clsSystemConstant.Separator.DataSeparator & strSqlDateFormat
                End If
                _tblMaster.strTxnNo = strPrefix
            End If

            ' -1 marks a new revision; the next gc_SalesQuoteRevSeq value is parsed as an Integer
            ' and kept in the header for the later steps.
            If _tblMaster.intRevTxnNo = -1 Then
                _tblMaster.intRevTxnNo = Integer.Parse(Common.GetSeqByName(dbset.DBConnection, gc_SalesQuoteRevSeq, _tblMaster.intCompanyID, Nothing))
            End If


            cmd.Connection = dbset.DBConnection
            ' The header is keyed by quote number and company; an existing header keeps its row
            ' and only its pointer to the current revision moves.
            cmd.CommandText = "select count(*) " & _
                            "from SQuote_Tran_aue " & _
                            "where strTxnNo = '" & ReplaceQuote(_tblMaster.strTxnNo) & "' " & _
                            " AND intCompanyID ='" & _tblMaster.intCompanyID & "' "

            objResult = cmd.ExecuteScalar()

            If (CInt(objResult) = 0) Then
                insertCmd.Append("INSERT INTO SQuote_Tran_aue ([strTxnNo],[intCompanyID],[intRevTxnNo] ) ")
                insertCmd.Append("VALUES ( '" & ReplaceQuote(_tblMaster.strTxnNo) & "',")
                insertCmd.Append("'" & _tblMaster.intCompanyID & "")
                insertCmd.Append("'," & _tblMaster.intRevTxnNo & ")")

            Else
                ' Saving a new revision of an existing quote lands here: the old revision row
                ' stays, and the header now points at the new one.
                insertCmd.Append("UPDATE SQuote_Tran_aue SET intRevTxnNo = " & _tblMaster.intRevTxnNo & " " & vbCrLf)
                insertCmd.Append("where strTxnNo = '" & ReplaceQuote(_tblMaster.strTxnNo) & "' " & _
                            " AND intCompanyID ='" & _tblMaster.intCompanyID & "' " & vbCrLf)
            End If


            cmd.Connection = dbset.DBConnection
            cmd.CommandText = insertCmd.ToString()
            rtn = cmd.ExecuteNonQuery()


            ' An update matching zero rows returns 0 and still counts as success.
            If (rtn = -1) Then
                _result = False
            Else
                _result = True
            End If

        Catch objException As SqlClient.SqlException
            _result = False
        End Try

        Return _result
    End Function

    ''' <summary>
    ''' Writes the first queued revision header to SQuote_Tran_Rev_aue under the header's revision
    ''' number, updating the row when it exists and inserting it otherwise, then makes sure the
    ''' sales rep code exists in Salesrep. Returns False at once when no revision number is set or
    ''' nothing is queued, so SaveMaster must run first.
    ''' </summary>
    Public Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean
        Dim _result As Boolean = True

        Try

            Dim objResult As Object

            Dim insertCmd As StringBuilder = New StringBuilder
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

            Dim rtn As Integer
            Dim objOldTxn As Object
            Dim objNewStatus As Object

            Dim _tblMasterRev As SalesQuoteRevRelTable

            If _tblMaster.intRevTxnNo = -1 Or Me._ArraMaster.Count = 0 Then Return False

            _tblMasterRev = New SalesQuoteRevRelTable
            ' Only the first queued entry is used; further AddMasterRev entries are not written.
            If Me._ArraMaster.Count > 0 Then
                _tblMasterRev = CType(Me._ArraMaster(0), SalesQuoteRevRelTable)
            End If

            cmd.Connection = dbset.DBConnection
            cmd.CommandText = "select count(*) " & _
                            "from SQuote_Tran_Rev_aue " & _
                            "where intRevTxnNo = '" & _tblMaster.intRevTxnNo & "' "

            objResult = cmd.ExecuteScalar()


            If (CInt(objResult) > 0) Then
                ' The update sets every field except dtTxnDate and strCreator, so an existing
                ' revision keeps its creation date and creator.
                cmd.CommandText = "UPDATE SQuote_Tran_Rev_aue SET " & _
                        "strRevisionNo = @strRevisionNo, " & _
                        "strStatus = @strStatus, " & _
                        "strModUser = @strModUser, " & _
                        "datModDate = @datModDate, " & _
                        "strCustCode = @strCustCode, " & _
                        "strCustName = @strCustName, " & _
                        "strBillTo = @strBillTo, " & _
                        "strContact = @strContact, " & _
                        "strTelNo = @strTelNo, " & _
                        "strFaxNo = @strFaxNo, " & _
                        "strPayTerm = @strPayTerm, " & _
                        "strSalesRep = @strSalesRep, " & _
                        "strCurrency = @strCurrency, " & _
                        "strShipTo = @strShipTo, " & _
                        "bShipToSame = @bShipToSame, " & _
                        "dtRequestDeliveryDate = @dtRequestDeliveryDate, " & _
                        "intPriceScheme = @intPriceScheme, " & _
                        "strRemark = @strRemark, " & _
                        "intTaxScheme = @intTaxScheme, " & _
                        "dblDeliveryCharges = @dblDeliveryCharges, " & _
                        "dblLessDeposit = @dblLessDeposit, " & _
                        "dblNetAmount = @dblNetAmount, " & _
                        "TxnTaxAmount = @TxnTaxAmount, " & _
                        "intCompanyID = @intCompanyID, " & _
                        "cRatio = @cRatio, " & _
                        "strReserveCol1 = @strReserveCol1, " & _
                        "strReserveCol2 = @strReserveCol2, " & _
                        "strReserveCol3 = @strReserveCol3, " & _
                        "strReserveCol4 = @strReserveCol4, " & _
                        "strReserveCol5 = @strReserveCol5, " & _
                        "strReserveCol6 = @strReserveCol6, " & _
                        "strReserveCol7 = @strReserveCol7, " & _
                        "strReserveCol8 = @strReserveCol8, " & _
                        "dtReserveCol9 = @dtReserveCol9, " & _
                        "dtReserveCol10 = @dtReserveCol10, " & _
                        "dt_expirydate = @dt_expirydate, " & _
                        "dblReservecol11 = @dblReservecol11, " & _
                        "dblReservecol12 = @dblReservecol12, " & _
                        "dblReservecol13 = @dblReservecol13, " & _
                        "dblReservecol14 = @dblReservecol14, " & _
                        "strReserveCol15 = @strReserveCol15 " & _
                        "where intRevTxnNo = @intRevTxnNo "

                ' Parameters are bound by name, so their order here need not follow the SQL text.
                cmd.Parameters.Add("@intRevTxnNo", SqlDbType.Int).Value = _tblMaster.intRevTxnNo
                cmd.Parameters.Add("@strRevisionNo", SqlDbType.NVarChar, gi_StatusLength).Value = _tblMasterRev.strRevisionNo
                cmd.Parameters.Add("@strStatus", SqlDbType.NVarChar, gi_StatusLength).Value = _tblMasterRev.strStatus
                cmd.Parameters.Add("@strModUser", SqlDbType.NVarChar).Value = _tblMasterRev.strModUser
                cmd.Parameters.Add("@datModDate", SqlDbType.DateTime).Value = _tblMasterRev.dtModDate

                cmd.Parameters.Add("@strCustCode", SqlDbType.NVarChar).Value = _tblMasterRev.strCustCode
                cmd.Parameters.Add("@strCustName", SqlDbType.NVarChar).Value = _tblMasterRev.strCustName
                cmd.Parameters.Add("@strBillTo", SqlDbType.NVarChar).Value = _tblMasterRev.strBillTo
                cmd.Parameters.Add("@strContact", SqlDbType.NVarChar).Value = _tblMasterRev.strContact
                cmd.Parameters.Add("@strFaxNo", SqlDbType.NVarChar).Value = _tblMasterRev.strFaxNo
                cmd.Parameters.Add("@strTelNo", SqlDbType.NVarChar).Value = _tblMasterRev.strTelNo
                cmd.Parameters.Add("@strPayTerm", SqlDbType.NVarChar).Value = _tblMasterRev.strPayTerm
                cmd.Parameters.Add("@strSalesRep", SqlDbType.NVarChar).Value = _tblMasterRev.strSalesRep
                cmd.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = _tblMasterRev.strCurrency
                cmd.Parameters.Add("@strShipTo", SqlDbType.NVarChar).Value = _tblMasterRev.strShipTo

                cmd.Parameters.Add("@bShipToSame", SqlDbType.Bit).Value = _tblMasterRev.bShipToSame

                cmd.Parameters.Add("@dtRequestDeliveryDate", SqlDbType.DateTime).Value = _tblMasterRev.dtRequestDeliveryDate

                cmd.Parameters.Add("@intPriceScheme", SqlDbType.NVarChar).Value = _tblMasterRev.intPriceScheme
                cmd.Parameters.Add("@intTaxScheme", SqlDbType.Int).Value = _tblMasterRev.intTaxScheme
                cmd.Parameters.Add("@strRemark", SqlDbType.NVarChar).Value = _tblMasterRev.strRemark
                cmd.Parameters.Add("@dblDeliveryCharges", SqlDbType.Decimal).Value = _tblMasterRev.dblDeliveryCharges
                cmd.Parameters.Add("@dblLessDeposit", SqlDbType.Decimal).Value = _tblMasterRev.dblLessDeposit
                cmd.Parameters.Add("@dblNetAmount", SqlDbType.Decimal).Value = _tblMasterRev.dblNetAmount
                cmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = _tblMasterRev.intCompanyID
                cmd.Parameters.Add("@TxnTaxAmount", SqlDbType.Decimal).Value = _tblMasterRev.TxnTaxAmount
                cmd.Parameters.Add("@cRatio", SqlDbType.Float).Value = _tblMasterRev.cRatio


                cmd.Parameters.Add("@strReserveCol1", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol1
                cmd.Parameters.Add("@strReserveCol2", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol2
                cmd.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol3
                cmd.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol4
                cmd.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol5
                cmd.Parameters.Add("@strReserveCol6", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol6
                cmd.Parameters.Add("@strReserveCol7", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol7
                cmd.Parameters.Add("@strReserveCol8", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol8
                ' A reserve or expiry date left at the midnight time-only default is stored as
                ' NULL instead of that value; the same rule appears in the insert branch.
                If (_tblMasterRev.dtReserveCol9 = CDate("#12:00:00 AM#")) Then
                    cmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = _tblMasterRev.dtReserveCol9
                End If
                If (_tblMasterRev.dtReserveCol10 = CDate("#12:00:00 AM#")) Then
                    cmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = _tblMasterRev.dtReserveCol10
                End If
                If (_tblMasterRev.dt_expirydate = CDate("#12:00:00 AM#")) Then
                    cmd.Parameters.Add("@dt_expirydate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@dt_expirydate", SqlDbType.DateTime).Value = _tblMasterRev.dt_expirydate
                End If

                cmd.Parameters.Add("@dblReservecol11", SqlDbType.Float).Value = _tblMasterRev.dblReservecol11
                cmd.Parameters.Add("@dblReservecol12", SqlDbType.Float).Value = _tblMasterRev.dblReservecol12
                cmd.Parameters.Add("@dblReservecol13", SqlDbType.Float).Value = _tblMasterRev.dblReservecol13
                cmd.Parameters.Add("@dblReservecol14", SqlDbType.Float).Value = _tblMasterRev.dblReservecol14
                cmd.Parameters.Add("@strReserveCol15", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol15

                rtn = cmd.ExecuteNonQuery()

                If (rtn = -1) Then
                    _result = False
                End If

            Else
                ' The insert lists the same fields as the update plus dtTxnDate and strCreator,
                ' which are set only when the revision is first created.
                insertCmd.Append("INSERT INTO SQuote_Tran_Rev_aue ([intRevTxnNo], [strRevisionNo], [strStatus], [dtTxnDate], [strCreator], ")
                insertCmd.Append("[strModUser], [datModDate], [strCustCode], [strCustName], [strBillTo], ")
                insertCmd.Append("[strContact], [strTelNo], [strFaxNo], [strPayTerm], [strSalesRep], ")
                insertCmd.Append("[strCurrency], [strShipTo], [bShipToSame], [dtRequestDeliveryDate], [intPriceScheme], ")
                insertCmd.Append("[intTaxScheme], [strRemark], [dblDeliveryCharges], [dblLessDeposit], [dblNetAmount], ")
                insertCmd.Append("[TxnTaxAmount], [intCompanyID], [cRatio], [strReserveCol1], [strReserveCol2], ")
                insertCmd.Append("[strReserveCol3], [strReserveCol4], [strReserveCol5], [strReserveCol6], [strReserveCol7], [strReserveCol8], ")
                insertCmd.Append("[dtReserveCol9], [dtReserveCol10], [dt_expirydate], ")
                insertCmd.Append("[dblReservecol11], [dblReservecol12], [dblReservecol13], [dblReservecol14], [strReserveCol15] ) ")
                insertCmd.Append("VALUES ( @intRevTxnNo, @strRevisionNo, @strStatus, @dtTxnDate, @strCreator, ")
                insertCmd.Append("@strModUser, @datModDate, @strCustCode, @strCustName, @strBillTo, ")
                insertCmd.Append("@strContact, @strTelNo, @strFaxNo, @strPayTerm, @strSalesRep, ")
                insertCmd.Append("@strCurrency, @strShipTo, @bShipToSame, @dtRequestDeliveryDate, @intPriceScheme, ")
                insertCmd.Append("@intTaxScheme, @strRemark, @dblDeliveryCharges, @dblLessDeposit, @dblNetAmount, ")
                insertCmd.Append("@TxnTaxAmount, @intCompanyID, @cRatio, @strReserveCol1, @strReserveCol2, @strReserveCol3, @strReserveCol4, ")
                insertCmd.Append("@strReserveCol5, @strReserveCol6, @strReserveCol7, @strReserveCol8, @dtReserveCol9, @dtReserveCol10, @dt_expirydate, ")
                insertCmd.Append("@dblReservecol11, @dblReservecol12, @dblReservecol13, @dblReservecol14, @strReserveCol15 ) ")


                ' Before inserting, two lookups run on the same command; if either returns DBNull
                ' the method returns False, and Save then rolls the whole transaction back.
                cmd.CommandText = "Select strSalesrepTxnNo from SQuote_Tran_aue where strTxnNo = '" & ReplaceQuote(_tblMaster.strTxnNo) & "' AND intRevTxnNo = " & _tblMaster.intRevTxnNo & " "
                objOldTxn = cmd.ExecuteScalar()


                If System.Convert.IsDBNull(objOldTxn) Then
                    Return False
                End If

                cmd.CommandText = "Select autokey from Salesrep where strCode = '" & ReplaceQuote(_tblMasterRev.strStatus) & "' "
                objNewStatus = cmd.ExecuteScalar()

                If System.Convert.IsDBNull(objNewStatus) Then
                    Return False
                End If

                cmd.CommandText = insertCmd.ToString()

                cmd.Parameters.Add("@strSalesrepTxnNo", SqlDbType.Int).Value = CInt(objOldTxn)
                cmd.Parameters.Add("@intRevTxnNo", SqlDbType.Int).Value = _tblMaster.intRevTxnNo
                cmd.Parameters.Add("@strRevisionNo", SqlDbType.NVarChar).Value = _tblMasterRev.strRevisionNo
                cmd.Parameters.Add("@strStatus", SqlDbType.Int).Value = CInt(objNewStatus)

                cmd.Parameters.Add("@dtTxnDate", SqlDbType.DateTime).Value = _tblMasterRev.dtTxnDate
                cmd.Parameters.Add("@strCreator", SqlDbType.NVarChar).Value = _tblMasterRev.strCreator
                cmd.Parameters.Add("@strModUser", SqlDbType.NVarChar).Value = _tblMasterRev.strModUser
                cmd.Parameters.Add("@datModDate", SqlDbType.DateTime).Value = _tblMasterRev.dtModDate
                cmd.Parameters.Add("@strCustCode", SqlDbType.NVarChar).Value = _tblMasterRev.strCustCode
                cmd.Parameters.Add("@strCustName", SqlDbType.NVarChar).Value = _tblMasterRev.strCustName
                cmd.Parameters.Add("@strBillTo", SqlDbType.NVarChar).Value = _tblMasterRev.strBillTo
                cmd.Parameters.Add("@strContact", SqlDbType.NVarChar).Value = _tblMasterRev.strContact
                cmd.Parameters.Add("@strFaxNo", SqlDbType.NVarChar).Value = _tblMasterRev.strFaxNo
                cmd.Parameters.Add("@strTelNo", SqlDbType.NVarChar).Value = _tblMasterRev.strTelNo
                cmd.Parameters.Add("@strPayTerm", SqlDbType.NVarChar).Value = _tblMasterRev.strPayTerm
                cmd.Parameters.Add("@strSalesRep", SqlDbType.NVarChar).Value = _tblMasterRev.strSalesRep
                cmd.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = _tblMasterRev.strCurrency
                cmd.Parameters.Add("@strShipTo", SqlDbType.NVarChar).Value = _tblMasterRev.strShipTo

                cmd.Parameters.Add("@bShipToSame", SqlDbType.Bit).Value = _tblMasterRev.bShipToSame

                cmd.Parameters.Add("@dtRequestDeliveryDate", SqlDbType.DateTime).Value = _tblMasterRev.dtRequestDeliveryDate

                cmd.Parameters.Add("@intPriceScheme", SqlDbType.NVarChar).Value = _tblMasterRev.intPriceScheme
                cmd.Parameters.Add("@intTaxScheme", SqlDbType.Int).Value = _tblMasterRev.intTaxScheme
                cmd.Parameters.Add("@strRemark", SqlDbType.NVarChar).Value = _tblMasterRev.strRemark
                cmd.Parameters.Add("@dblDeliveryCharges", SqlDbType.Decimal).Value = _tblMasterRev.dblDeliveryCharges
                cmd.Parameters.Add("@dblLessDeposit", SqlDbType.Decimal).Value = _tblMasterRev.dblLessDeposit
                cmd.Parameters.Add("@dblNetAmount", SqlDbType.Decimal).Value = _tblMasterRev.dblNetAmount
                cmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = _tblMasterRev.intCompanyID
                cmd.Parameters.Add("@TxnTaxAmount", SqlDbType.Decimal).Value = _tblMasterRev.TxnTaxAmount
                cmd.Parameters.Add("@cRatio", SqlDbType.Float).Value = _tblMasterRev.cRatio


                cmd.Parameters.Add("@strReserveCol1", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol1
                cmd.Parameters.Add("@strReserveCol2", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol2
                cmd.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol3
                cmd.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol4
                cmd.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol5
                cmd.Parameters.Add("@strReserveCol6", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol6
                cmd.Parameters.Add("@strReserveCol7", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol7
                cmd.Parameters.Add("@strReserveCol8", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol8
                If (_tblMasterRev.dtReserveCol9 = CDate("#12:00:00 AM#")) Then
                    cmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@dtReserveCol9", SqlDbType.DateTime).Value = _tblMasterRev.dtReserveCol9
                End If
                If (_tblMasterRev.dtReserveCol10 = CDate("#12:00:00 AM#")) Then
                    cmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@dtReserveCol10", SqlDbType.DateTime).Value = _tblMasterRev.dtReserveCol10
                End If
                If (_tblMasterRev.dt_expirydate = CDate("#12:00:00 AM#")) Then
                    cmd.Parameters.Add("@dt_expirydate", SqlDbType.DateTime).Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@dt_expirydate", SqlDbType.DateTime).Value = _tblMasterRev.dt_expirydate
                End If

                cmd.Parameters.Add("@dblReservecol11", SqlDbType.Float).Value = _tblMasterRev.dblReservecol11
                cmd.Parameters.Add("@dblReservecol12", SqlDbType.Float).Value = _tblMasterRev.dblReservecol12
                cmd.Parameters.Add("@dblReservecol13", SqlDbType.Float).Value = _tblMasterRev.dblReservecol13
                cmd.Parameters.Add("@dblReservecol14", SqlDbType.Float).Value = _tblMasterRev.dblReservecol14
                cmd.Parameters.Add("@strReserveCol15", SqlDbType.NVarChar).Value = _tblMasterRev.strReserveCol15

                rtn = cmd.ExecuteNonQuery()

                If (rtn = -1) Then
                    _result = False
                End If

            End If

            ' Sales rep upkeep runs after either branch and reuses the command, whose @strSalesRep
            ' and @intCompanyID parameters are still attached from the insert or update, so they
            ' are reassigned rather than added. strSalesRep must not be Nothing, since ToString is
            ' called on it.
            If _tblMasterRev.strSalesRep.ToString().Trim() <> "" Then

                cmd.CommandText = "SELECT Count('A') from Salesrep " & _
                                        "where strCode = @strSalesRep and intcompanyID = @intCompanyID "

                cmd.Parameters("@strSalesRep").Value = _tblMasterRev.strSalesRep
                cmd.Parameters("@intCompanyID").Value = _tblMasterRev.intCompanyID

                objResult = cmd.ExecuteScalar()

                ' An unknown code is added to Salesrep with the code as both code and name,
                ' currency ID 1 and empty add user and phone, so the next save of the same rep
                ' finds it.
                If (CInt(objResult) = 0) Then

                    cmd.CommandText = "INSERT INTO Salesrep ([strCode] ,[intCurrencyID], [strName],[datAddedDate],[strAddUser], [strPhoneNo],[intCompanyID]) " & _
                                      "VALUES(@strSalesRep,'1',@strSalesRep,Getdate(),'','',@intCompanyID)"

                    cmd.Parameters("@strSalesRep").Value = _tblMasterRev.strSalesRep
                    cmd.Parameters("@intCompanyID").Value = _tblMasterRev.intCompanyID

                    rtn = cmd.ExecuteNonQuery()

                    If (rtn = -1) Then
                        _result = False
                    End If

                End If

            End If

        Catch objException As SqlClient.SqlException
            ' SQL errors are shown to the user in a message box as well as returned as False.
            _result = False
            MsgBox(objException.Message)
        End Try

        Return _result
    End Function

    ''' <summary>
    ''' Runs any scalar SQL on the given connection without opening it, so the caller must already
    ''' have it open. A SqlException is shown in a message box and Nothing is returned; other
    ''' exceptions pass to the caller.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object

        Dim objResult As Object = Nothing

        Try
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand

            cmd.Connection = dbset.DBConnection
            cmd.CommandText = sqlstring

            objResult = cmd.ExecuteScalar()


        Catch objException As SqlClient.SqlException
            MsgBox(objException.Message)

        End Try

        Return objResult

    End Function


    ''' <summary>
    ''' Inserts the attachment rows marked as new into TxnAttachment. An absent or empty table
    ''' counts as success, so quotes without files pass this step of Save.
    ''' </summary>
    Public Function SaveAttachment(ByVal dbset As DBsetting) As Boolean

        Dim _result As Boolean = True


        Try

            If _tblAttachment Is Nothing OrElse _tblAttachment.Rows.Count = 0 Then Return True

            Dim cmd As SqlClient.SqlCommand
            Dim _row As DataRow
            Dim rtn As Integer
            cmd = New SqlClient.SqlCommand

            For Each _row In _tblAttachment.Rows

                ' Deleted rows are skipped first because reading a column of a deleted DataRow
                ' throws.
                If _row.RowState <> DataRowState.Deleted Then
                    ' Only rows whose own RowState column holds the NewRow marker are inserted;
                    ' other rows are left untouched.
                    If _row(clsSystemConstant.Column.RowState).ToString().Equals(clsSystemConstant.RowState.NewRow) Then

                        cmd.Connection = dbset.DBConnection
                        cmd.CommandText = "INSERT INTO TxnAttachment " & _
                                            "([Table_autokey] " & _
                                             ",[FileName] " & _
                                               ",[filepath] " & _
                                                 ",[CreatedBy] " & _
                                               ",[CreatedOn] " & _
                                               ",ModifiedBy) " & _
                                             "VALUES (@Table_autokey " & _
                                             ",@FileName " & _
                                             ",@filepath " & _
                                             ",@CreatedBy " & _
                                             ",GetDate() " & _
                                             ",@ModifiedBy) "

                        ' The command is reused for every row, so the previous row's parameters
                        ' are cleared before the new set is added.
                        cmd.Parameters.Clear()

                        ' Table_autokey must hold a whole number, since CLng converts its text;
                        ' the value stored comes from the row itself.
                        cmd.Parameters.Add("@Table_autokey", SqlDbType.BigInt).Value = CLng(_row("Table_autokey").ToString())
                        cmd.Parameters.Add("@CreatedBy", SqlDbType.Int).Value = MasterRow.intRevTxnNo
                        cmd.Parameters.Add("@ModifiedBy", SqlDbType.NVarChar).Value = gc_User.UserID
                        cmd.Parameters.Add("@FileName", SqlDbType.NVarChar).Value = _row("FileName").ToString()
                        cmd.Parameters.Add("@filepath", SqlDbType.NVarChar).Value = _row("filepath").ToString()
                        rtn = cmd.ExecuteNonQuery()

                        If (rtn = -1) Then
                            _result = False
                            Return _result
                        End If

                        ' Only after the insert is the in-memory row's Table_autokey set to the
                        ' revision number.
                        _row("Table_autokey") = MasterRow.intRevTxnNo
                    End If
                End If

            Next

        Catch objException As SqlClient.SqlException
            _result = False
        End Try
        Return _result
    End Function
    ''' <summary>
    ''' Replaces all item lines of the current revision: deletes the stored lines, then inserts one
    ''' row per queued SalesQuoteRevRelDetailTable. Returns False when there is no revision number
    ''' or no queued line, so Save cannot complete for a quote without lines.
    ''' </summary>
    Public Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean
        Dim _result As Boolean = True
        Try

            Dim strBuilder As StringBuilder = New StringBuilder
            Dim _Detail As SalesQuoteRevRelDetailTable
            Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
            Dim rtn As Integer

            If _tblMaster.intRevTxnNo = -1 Or Me._ArraDetails.Count = 0 Then Return False

            If Me._ArraDetails.Count = 0 Then Return False

            cmd.Connection = dbset.DBConnection


            ' Deleting first makes the save a full replacement, so lines dropped from the caller's
            ' list also disappear from the database; delete and inserts share Save's transaction.
            cmd.CommandText = "DELETE sQuote_Tran_Rev_Rel_MItemDetail_aue where intRevTxnNo = " & _tblMaster.intRevTxnNo & " "

            cmd.ExecuteNonQuery()
            ' Parameters are declared once with their types and only their values change per line.
            ' @TaxAmount starts as DBNull but every line overwrites it.
            cmd.Parameters.Add("@intRevTxnNo", SqlDbType.Int)
            cmd.Parameters.Add("@strItemCode", SqlDbType.NVarChar)
            cmd.Parameters.Add("@Moredesc", SqlDbType.NText)
            cmd.Parameters.Add("@dblQty", SqlDbType.Float)
            cmd.Parameters.Add("@strUOM", SqlDbType.NVarChar)
            cmd.Parameters.Add("@dblItemPrice", SqlDbType.Decimal)
            cmd.Parameters.Add("@dblDiscount", SqlDbType.Decimal)
            cmd.Parameters.Add("@dblLineTotal", SqlDbType.Decimal)


            cmd.Parameters.Add("@strFromCurr", SqlDbType.NVarChar)
            cmd.Parameters.Add("@strToCurr", SqlDbType.NVarChar)
            cmd.Parameters.Add("@dblCurrRatio", SqlDbType.Decimal)
            cmd.Parameters.Add("@dblLocalLineTotal", SqlDbType.Decimal)


            cmd.Parameters.Add("@dblReserveCol1", SqlDbType.Float)
            cmd.Parameters.Add("@dblReserveCol2", SqlDbType.Float)
            cmd.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar)
            cmd.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar)
            cmd.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar)
            cmd.Parameters.Add("@TaxScheme", SqlDbType.NVarChar)
            cmd.Parameters.Add("@TaxAmount", SqlDbType.Decimal).Value = DBNull.Value
            cmd.Parameters.Add("@IntCompanyID", SqlDbType.Int)

            For Each _Detail In Me._ArraDetails
                cmd.CommandText = "INSERT INTO SQuote_Tran_Rev_Rel_MItemDetail_aue " & _
                                   "([intRevTxnNo],[strItemCode],[dblQty],[strUOM],[dblItemPrice], " & _
                                  "[dblDiscount], [dblLineTotal], [dblLocalLineTotal], " & _
                                   "[strFromCurr], [strToCurr], [dblCurrRatio], " & _
                                   "[dblReserveCol1], [dblReserveCol2], [strReserveCol3], " & _
                                   "[strReserveCol4], [strReserveCol5],[TaxCodeAutokey],[TaxAmount],[intCompanyID],[strRemark]) " & _
                                   "VALUES (@intRevTxnNo,@strItemCode,@dblQty,@strUOM,@dblItemPrice, " & _
                                  "@dblDiscount,@dblLineTotal,@dblLocalLineTotal,@strFromCurr, " & _
                                  "@strToCurr,@dblCurrRatio, @dblReserveCol1, @dblReserveCol2, @strReserveCol3, " & _
                                  "@strReserveCol4, @strReserveCol5,@TaxScheme,@TaxAmount,@IntCompanyID,@Moredesc)"

                ' Revision number and company come from the header, not the line object, so every
                ' line lands under the revision being saved.
                cmd.Parameters("@intRevTxnNo").Value = _tblMaster.intRevTxnNo
                cmd.Parameters("@strItemCode").Value = _Detail.strItemCode
                cmd.Parameters("@dblQty").Value = _Detail.dlbQty
                cmd.Parameters("@strUOM").Value = _Detail.strUOM
                cmd.Parameters("@dblItemPrice").Value = _Detail.dblItemPrice
                cmd.Parameters("@dblDiscount").Value = _Detail.dblDiscount
                cmd.Parameters("@dblLineTotal").Value = _Detail.dblLineTotal
                cmd.Parameters("@dblCurrRatio").Value = _Detail.dblCurrRatio
                cmd.Parameters("@strFromCurr").Value = _Detail.strFromCurr
                cmd.Parameters("@strToCurr").Value = _Detail.strToCurr
                cmd.Parameters("@dblLocalLineTotal").Value = _Detail.dblLocalLineTotal
                cmd.Parameters("@dblReserveCol1").Value = _Detail.dblReserveCol1
                cmd.Parameters("@dblReserveCol2").Value = _Detail.dblReserveCol2
                cmd.Parameters("@strReserveCol3").Value = _Detail.strReserveCol3
                cmd.Parameters("@strReserveCol4").Value = _Detail.strReserveCol4
                cmd.Parameters("@strReserveCol5").Value = _Detail.strReserveCol5
                cmd.Parameters("@TaxScheme").Value = _Detail.TaxScheme
                cmd.Parameters("@TaxAmount").Value = _Detail.TaxAmount
                cmd.Parameters("@IntCompanyID").Value = _tblMaster.intCompanyID
                cmd.Parameters("@Moredesc").Value = _Detail.Moredesc

                rtn = cmd.ExecuteNonQuery()


                ' The first failing insert stops the loop and returns False, which makes Save roll
                ' back everything.
                If (rtn = -1) Then
                    _result = False
                    Return _result
                End If

            Next

        Catch objException As SqlClient.SqlException
            _result = False
        End Try
        Return _result
    End Function

    ''' <summary>
    ''' Saves the whole quote as one unit: refuses a header with company ID 0, opens the connection,
    ''' begins the named transaction TranSavingSO with plain T-SQL and runs the four save steps in
    ''' order, rolling back and returning False as soon as one reports failure. Any exception ends
    ''' in the Catch as False, and the Finally closes the connection on every path.
    ''' </summary>
    Public Function Save() As Boolean
        Dim _result As Boolean = True
        Dim tran As StringBuilder = New StringBuilder
        Dim cmd As SqlClient.SqlCommand

        ' Checked before the connection is opened, so a header without a company fails without
        ' touching the database.
        If _tblMaster.intCompanyID = 0 Then Return False

        cmd = New SqlClient.SqlCommand

        Try

            _udtDBSetting.OpenDB()

            cmd.Connection = _udtDBSetting.DBConnection
            ' No SqlTransaction object is used; the transaction belongs to the connection session,
            ' which is why every step must run on this same DBsetting connection instead of
            ' opening its own.
            cmd.CommandText = "BEGIN TRANSACTION TranSavingSO;"
            cmd.ExecuteNonQuery()
            ' Order matters: SaveMaster assigns the quote and revision numbers that SaveMasterRev,
            ' SaveRevRelDetail and SaveAttachment read from _tblMaster.
            If Not (SaveMaster(_udtDBSetting)) Then
                cmd.CommandText = "Rollback Transaction TranSavingSO;"
                cmd.ExecuteNonQuery()
                _udtDBSetting.CloseDB()
                _result = False
                Return _result
            End If

            If Not SaveMasterRev(_udtDBSetting) Then
                cmd.CommandText = "Rollback Transaction TranSavingSO;"
                cmd.ExecuteNonQuery()
                _udtDBSetting.CloseDB()
                _result = False
                Return _result
            End If



            If Not SaveRevRelDetail(_udtDBSetting) Then
                cmd.CommandText = "Rollback Transaction TranSavingSO;"
                cmd.ExecuteNonQuery()
                _udtDBSetting.CloseDB()
                _result = False
                Return _result
            End If

            If Not SaveAttachment(_udtDBSetting) Then
                cmd.CommandText = "Rollback Transaction TranSavingSO;"
                cmd.ExecuteNonQuery()
                _udtDBSetting.CloseDB()
                _result = False
                Return _result
            End If

            ' Reached only after all four steps reported success.
            cmd.CommandText = "COMMIT TRANSACTION TranSavingSO;"
            cmd.ExecuteNonQuery()
            _udtDBSetting.CloseDB()
            _result = True

        Catch ex As Exception
            _result = False
        Finally
            _udtDBSetting.CloseDB()
        End Try
        Return _result
    End Function
#End Region
#Region "VoidConfirm"
    ''' <summary>
    ''' Voids a quote revision: for strType typeMaster it sets the revision's strStatus to '9' and
    ''' bStopped to true, sending BEGIN TRANSACTION and the UPDATE as one batch and then committing.
    ''' Returns True when no exception occurs; on an exception the command is disposed, False is
    ''' returned and the Finally closes the connection.
    ''' </summary>
    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim strSQL As StringBuilder = Nothing
        Dim rtn As Integer
        VoidTxn = False

        Try

            cmd = New SqlClient.SqlCommand
            strSQL = New StringBuilder

            Select Case _voidInfo.strType
                Case clsSystemConstant.TxnIntegerType.typeMaster
                    strSQL.Append("UPDATE SQuote_Tran_Rev_Aue ")
                    strSQL.Append("SET  strStatus = '9', ")
                    strSQL.Append("bStopped = 'True' ")
                    strSQL.Append("Where intRevTxnNo = " & _voidInfo.intRevTxnNo & " ")

            End Select
            _udtDBSetting.OpenDB()

            cmd.Connection = _udtDBSetting.DBConnection
            ' Starting the transaction in the same batch as the UPDATE puts that statement inside
            ' it, so the commit below applies to it.
            cmd.CommandText = "BEGIN TRANSACTION TranSavingServiceContract;" & strSQL.ToString()
            rtn = cmd.ExecuteNonQuery()

            If (rtn = -1) Then
                cmd.CommandText = "Rollback Transaction TranSavingServiceContract;"
                cmd.ExecuteNonQuery()
            End If


            cmd.CommandText = "COMMIT TRANSACTION TranSavingServiceContract;"
            cmd.ExecuteNonQuery()

            VoidTxn = True

        Catch ex As Exception
            cmd.Dispose()
            strSQL = Nothing
        Finally
            _udtDBSetting.CloseDB()
        End Try
        Return VoidTxn
    End Function

    ''' <summary>
    ''' Confirms a quote revision the same way VoidTxn voids one, except that strStatus becomes '2'
    ''' and bSummit is set to true.
    ''' </summary>
    Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim strSQL As StringBuilder = Nothing
        Dim rtn As Integer
        ConfirmTxn = False

        Try

            cmd = New SqlClient.SqlCommand
            strSQL = New StringBuilder

            Select Case _ConfirmInfo.strType
                Case clsSystemConstant.TxnIntegerType.typeMaster
                    strSQL.Append("UPDATE SQuote_Tran_Rev_aue ")
                    strSQL.Append("SET  strStatus = '2', ")
                    strSQL.Append("bSummit = 'True' ")
                    strSQL.Append("Where intRevTxnNo = " & _ConfirmInfo.intRevTxnNo & " ")

            End Select

            _udtDBSetting.OpenDB()

            cmd.Connection = _udtDBSetting.DBConnection
            ' As in VoidTxn, the transaction is opened in the same batch as the UPDATE so that the
            ' commit below covers it.
            cmd.CommandText = "BEGIN TRANSACTION TranSavingServiceContract;" & strSQL.ToString()
            rtn = cmd.ExecuteNonQuery()

            If (rtn = -1) Then
                cmd.CommandText = "Rollback Transaction TranSavingServiceContract;"
                cmd.ExecuteNonQuery()
            End If


            cmd.CommandText = "COMMIT TRANSACTION TranSavingServiceContract;"
            cmd.ExecuteNonQuery()

            ConfirmTxn = True

        Catch ex As Exception
            cmd.Dispose()
            strSQL = Nothing
        Finally
            _udtDBSetting.CloseDB()
        End Try
        Return ConfirmTxn
    End Function
#End Region
End Class

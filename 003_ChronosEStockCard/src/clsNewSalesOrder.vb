' Holds the state of one sales order being built: its database setting, master row, attachment
' table, conversion source and two revision-history lists. It also offers lookups against SQL
' Server that open the given DBsetting's connection, run one query and close it again. The shared
' checks answer yes/no questions about an order: whether it is made only of non-inventory items,
' whether it may be converted, and whether an item is over-delivered or over-invoiced. Other
' lookups return the current revision id, its tax registration, or item pricing and packing rows
' for a code. The customer-specific item lookup falls back to the general one when it finds no
' rows.
#If Not CDBNETCF Then
Imports System
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Data
Imports System.Data.Common
#If Not CDBNETCF Then
Imports System.Data.SqlClient
#Else
Imports System.Data.SqlServerCe
#End If
Imports System.Text


Partial Public Class clsNewSalesOrder
    ''' <summary>
    ''' Connection used by the two instance item lookups, which open it before the query and close
    ''' it afterwards.
    ''' </summary>
    Private m_DBSetting As DBsetting
    Private m_MasterRow As SalesOrderMasterTable
    Private m_AttachmentTable As DataTable
    Private m_convertToInfo As SalesModuleConvertToInfo

    ''' <summary>
    ''' Holds the SalesOrderRevRelTable rows passed to AddMasterRev. Like the detail list below it,
    ''' the constructor creates it, so the Add and Clear methods expect New to have run first.
    ''' </summary>
    Private alRevTableHistory As ArrayList = Nothing
    Private alRevDetailTableHistory As ArrayList = Nothing

    Public Property DBSetting() As DBsetting
        Get
            DBSetting = m_DBSetting
        End Get
        Set(ByVal Value As DBsetting)
            m_DBSetting = Value
        End Set
    End Property
    Public Property MasterRow() As SalesOrderMasterTable
        Get
            MasterRow = m_MasterRow
        End Get
        Set(ByVal Value As SalesOrderMasterTable)
            m_MasterRow = Value
        End Set
    End Property
    Public Property AttachmentTable() As DataTable
        Get
            AttachmentTable = m_AttachmentTable
        End Get
        Set(ByVal Value As DataTable)
            m_AttachmentTable = Value
        End Set
    End Property
    Public Property FromConvertToInfo() As SalesModuleConvertToInfo
        Get
            FromConvertToInfo = m_convertToInfo
        End Get
        Set(ByVal Value As SalesModuleConvertToInfo)
            m_convertToInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' Takes the one DBsetting and stores it in every connection field the partial class uses, so
    ''' all of them reach the same database.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        m_DBSetting = dbSet
        ' The pieces name the same connection under their own fields.
        dbConnSetting = dbSet
        _oDB = dbSet
        m_cdb = dbSet
        DB = dbSet
        alRevTableHistory = New ArrayList
        alRevDetailTableHistory = New ArrayList
    End Sub


    Public Sub AddMasterRev(ByVal _Row As SalesOrderRevRelTable)
        alRevTableHistory.Add(_Row)
    End Sub

    Public Sub AddRevDetail(ByVal _Row As SalesOrderRevRelDetailTable)
        alRevDetailTableHistory.Add(_Row)
    End Sub

    Public Sub ClearRevDetail()
        alRevDetailTableHistory.Clear()
    End Sub

    Public Sub ClearMasterRev()
        alRevTableHistory.Clear()
    End Sub

#Region "Checking Functions"

    ''' <summary>
    ''' Counts the item_id rows that dbo.UFN_GetNoneItemSalesOrderById returns for the revision and
    ''' gives True only when that count is 0. For example, a count of 0 gives True and a count of 3
    ''' gives False. Any exception is shown in a message box and the result stays False.
    ''' </summary>
    Public Shared Function IsSalesOrderPureNonInventoryItems(ByRef dbset As DBsetting, ByVal SalesOrderRevision As Integer) As Boolean
        Dim isPure As Boolean = False
        Try
            Dim PureCmd As New SqlCommand
            dbset.OpenDB()
            PureCmd.Connection = dbset.DBConnection
            PureCmd.CommandText = "select count(item_id) from dbo.UFN_GetNoneItemSalesOrderById(" + SalesOrderRevision.ToString + ")"
            ' A DBNull count leaves isPure False. The Finally block closes the connection on every
            ' path, including after the close inside the If.
            If Not Convert.IsDBNull(PureCmd.ExecuteScalar) Then
                If CInt(PureCmd.ExecuteScalar) = 0 Then
                    'This sales order is pure none inventory sales order
                    isPure = True
                    dbset.CloseDB()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dbset.CloseDB()
        End Try
        Return isPure
    End Function

    ''' <summary>
    ''' A Nothing or blank order number gives False with no database call. Otherwise the result is
    ''' the opposite of SalesComm.IsAutoPickingNeed for that order number and company: if picking is
    ''' needed, conversion is refused.
    ''' </summary>
    Public Shared Function IsSalesOrderAllowToConvert(ByRef dbset As DBsetting, ByVal SalesOrderNo As String, ByVal CompanyId As Integer) As Boolean
        If SalesOrderNo Is Nothing OrElse SalesOrderNo.Trim = String.Empty Then Return False

        Dim conditionParameter As New CheckAutoPickInfo
        conditionParameter.strSoNO = SalesOrderNo
        conditionParameter.intCompanyID = CompanyId
        Dim SalesComm As New SalesComm(dbset)

        If SalesComm.IsAutoPickingNeed(conditionParameter) Then
            Return False
        Else
            Return True
        End If
    End Function

#End Region

#Region "Delivery/Invoice Related"

    ''' <summary>
    ''' Finds the current revisions whose parent_revision_id is FromRevNo and sums their balanced
    ''' quantities. A null or zero sum gives True, and any other sum gives False. A SqlException
    ''' also gives True. A Nothing or blank FromRevNo returns False at once.
    ''' </summary>
    Public Shared Function IsHasRemainingToConvert(ByRef dbset As DBsetting, ByVal FromRevNo As String, ByVal companyID As Integer) As Boolean
        If FromRevNo Is Nothing Then Return False
        If FromRevNo.Trim = String.Empty Then Return False

        Try
            dbset.OpenDB()
            Dim dsSOBalItems As New DataSet

            Dim _da As New SqlClient.SqlDataAdapter
            _da.SelectCommand = New SqlClient.SqlCommand
            _da.SelectCommand.Connection = dbset.DBConnection
            _da.SelectCommand.CommandType = CommandType.Text

            ' First query: it collects the ids of the current child revisions into the "SORevID"
            ' table of the DataSet.
            _da.SelectCommand.CommandText = "select sales_order_revision_id from dbo.salesorderrevision where parent_revision_id=@ParentRevisionId and is_current_revision=1"
            _da.SelectCommand.Parameters.AddWithValue("@ParentRevisionId", FromRevNo)
            _da.Fill(dsSOBalItems, "SORevID")
            ' The parameters are cleared because the same SelectCommand is reused below with plain
            ' SQL text that has no @ParentRevisionId.
            _da.SelectCommand.Parameters.Clear()

            Dim sb As New System.Text.StringBuilder
            sb.Append("select sum(qty) from ufn_GetBalancedItemsFromSOID(")

            ' When no child revision is found, the block is skipped. The function then reaches its
            ' end without a Return, which gives False, the Boolean default.
            If Not dsSOBalItems Is Nothing AndAlso dsSOBalItems.Tables.Count > 0 AndAlso dsSOBalItems.Tables(0).Rows.Count > 0 Then
                Dim row As DataRow
                ' Joins the child ids into the function's argument list. For example, ids 12 and
                ' 15 build "select sum(qty) from ufn_GetBalancedItemsFromSOID(12,15)" once the
                ' trailing comma is removed and the bracket is added.
                For Each row In dsSOBalItems.Tables(0).Rows
                    sb.Append(row("sales_order_revision_id").ToString)
                    sb.Append(",")
                Next

                sb.Remove(sb.Length - 1, 1)
                sb.Append(")")

                _da.SelectCommand.CommandText = sb.ToString()

                Dim balQty As Object = _da.SelectCommand.ExecuteScalar
                ' Convert.IsDBNull is tested first so that CDbl never sees DBNull. SUM over no
                ' rows yields NULL, which is treated here the same as a zero balance.
                If Convert.IsDBNull(balQty) OrElse CDbl(balQty) = 0 Then
                    dbset.CloseDB()
                    _da.Dispose()
                    dsSOBalItems.Dispose()
                    Return True
                Else
                    dbset.CloseDB()
                    _da.Dispose()
                    dsSOBalItems.Dispose()
                    Return False
                End If
            End If
            dbset.CloseDB()
        Catch ex As SqlException
            dbset.CloseDB()
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Sums the quantity that UFN_CalculateItemDeliveredOutstandingBySOIDByBusinessPartner returns
    ''' for one item and UOM in the given revision, with the last argument set to 1. A null or zero
    ''' sum gives False, and any other value gives True. A SqlException gives True.
    ''' </summary>
    Public Shared Function IsSalesOrderOverDelivered(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal CurrentQty As Double, ByVal ItemCode As String, ByVal UOM As String, ByVal strSalesOrderRevision As String) As Boolean

        Try
            dbconn.OpenDB()
            Dim dsSOBalItems As New DataSet

            Dim _da As New SqlClient.SqlDataAdapter
            _da.SelectCommand = New SqlClient.SqlCommand
            _da.SelectCommand.Connection = dbconn.DBConnection
            _da.SelectCommand.CommandType = CommandType.Text

            ' CurrentQty is written with InvariantCulture because it goes straight into the SQL
            ' text. This way 2.5 appears as "2.5" and is never "2,5", which would split it into
            ' two function arguments.
            _da.SelectCommand.CommandText = "select sum(qty) from dbo.UFN_CalculateItemDeliveredOutstandingBySOIDByBusinessPartner(@ItemCode,@UOM," & company_id & "," & CurrentQty.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & PublicVariable.ep & ",@SalesOrderRevision,1)"
            ' The If(x, String.Empty) forms make sure each parameter always carries a value when
            ' the caller passes Nothing.
            _da.SelectCommand.Parameters.AddWithValue("@ItemCode", If(ItemCode, String.Empty))
            _da.SelectCommand.Parameters.AddWithValue("@UOM", If(UOM, String.Empty))
            _da.SelectCommand.Parameters.AddWithValue("@SalesOrderRevision", If(strSalesOrderRevision, String.Empty))
            Dim outstandingQty As Object = _da.SelectCommand.ExecuteScalar
            If Convert.IsDBNull(outstandingQty) OrElse CDbl(outstandingQty) = 0 Then
                dbconn.CloseDB()
                _da.Dispose()
                dsSOBalItems.Dispose()
                Return False
            Else
                dbconn.CloseDB()
                _da.Dispose()
                dsSOBalItems.Dispose()
                Return True
            End If
        Catch ex As SqlException
            dbconn.CloseDB()
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Runs the same query as IsSalesOrderOverDelivered, except that the last function argument is
    ''' 0 instead of 1. It keeps the same result rules: null or zero gives False, any other sum
    ''' gives True, and a SqlException gives True.
    ''' </summary>
    Public Shared Function IsSalesOrderOverInvoiced(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal CurrentQty As Double, ByVal ItemCode As String, ByVal UOM As String, ByVal strSalesOrderRevision As String) As Boolean
        Try
            dbconn.OpenDB()
            Dim dsSOBalItems As New DataSet

            Dim _da As New SqlClient.SqlDataAdapter
            _da.SelectCommand = New SqlClient.SqlCommand
            _da.SelectCommand.Connection = dbconn.DBConnection
            _da.SelectCommand.CommandType = CommandType.Text

            _da.SelectCommand.CommandText = "select sum(qty) from dbo.UFN_CalculateItemDeliveredOutstandingBySOIDByBusinessPartner(@ItemCode,@UOM," & company_id & "," & CurrentQty.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & PublicVariable.ep & ",@SalesOrderRevision,0)"
            _da.SelectCommand.Parameters.AddWithValue("@ItemCode", If(ItemCode, String.Empty))
            _da.SelectCommand.Parameters.AddWithValue("@UOM", If(UOM, String.Empty))
            _da.SelectCommand.Parameters.AddWithValue("@SalesOrderRevision", If(strSalesOrderRevision, String.Empty))
            Dim outstandingQty As Object = _da.SelectCommand.ExecuteScalar
            If Convert.IsDBNull(outstandingQty) OrElse CDbl(outstandingQty) = 0 Then
                dbconn.CloseDB()
                _da.Dispose()
                dsSOBalItems.Dispose()
                Return False
            Else
                dbconn.CloseDB()
                _da.Dispose()
                dsSOBalItems.Dispose()
                Return True
            End If
        Catch ex As SqlException
            dbconn.CloseDB()
            Return True
        End Try
    End Function

#End Region

    ''' <summary> Get the Item full info related to the business partner (to replace GetSOQuoteItemInfobyItemCode in the future)</summary>
    ''' <param name="UOM">either uom or item code could be unique to retrieve data</param>
    ''' <returns>dataSet</returns>
    Public Function GetSOQuoteItemInfobyItemCodeByCustomer(ByVal company_id As Integer, ByVal strItemCode As String, ByVal CustomerCode As String, Optional ByVal UOM As String = Nothing) As DataSet

        ' Builds one SELECT whose UOM columns and filter depend on whether UOM was given. It fills
        ' the "ItemInfoByCode" table and falls back to GetSOQuoteItemInfobyItemCode when that
        ' table comes back empty.
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As System.Text.StringBuilder = Nothing

        Try
            da = New SqlClient.SqlDataAdapter
            ds = New DataSet

            sb = New StringBuilder
            sb.Append("select item.item_id,isnull(ibp.bin_pallet,'') bin_pallet,item.item_code,item.item_long_desc,ppd.uom,")
            ' With a UOM, uom_name is the first product_packing_detail alias equal to the raw UOM
            ' text, or ppd.uom when no alias matches. Without a UOM, it is the row's own alias, or
            ' its uom.
            If UOM IsNot Nothing Then
                sb.Append("isnull((select top 1 prod_uom.alias_name from product_packing_detail prod_uom where prod_uom.alias_name=@UOMAlias),ppd.uom) uom_name,")
            Else
                sb.Append("isnull(ppd.alias_name,ppd.uom) uom_name,")
            End If
            sb.Append("ppd.price_gst_excluded unit_price,ppd.cost, ")
            sb.Append("ppd.conversion_multiplier_stock as conv_to_stock,  ")
            sb.Append("item.avg_cost item_avg_cost, ")
            sb.Append("ppd.gst_tax_id, ")
            sb.Append("vw_pd.chinese_description as [description], ")
            sb.Append("item.avg_cost transaction_avg_cost, ")
            sb.Append("ppd.price_gst_excluded unit_price_custom_defined,")
            sb.Append("null unit_price_custom_book ")
            sb.Append("from item ")
            sb.Append("inner join vw_product_packing_detail ppd on item.item_id=ppd.item_id ")
            sb.Append("left join vw_PrintingDesc vw_pd on item.item_code = vw_pd.item_code ")
            ' The bin/pallet join is keyed on the company, the item code and the packing row's
            ' alias_name_purchase. When nothing joins, isnull makes bin_pallet ''.
            sb.Append("left join ItemCustomerBinLocAndPallet ibp on ibp.company_id=" & company_id & " and item.item_code=ibp.Item_code and ppd.alias_name_purchase=ibp.uom ")
            ' With a UOM, only the packing row whose uom equals the upper-cased, trimmed UOM is
            ' kept. Without one, every packing row that has a uom is returned.
            If UOM IsNot Nothing Then
                sb.Append("where ppd.uom=@UOM ")
            Else
                sb.Append("where ppd.uom is not null ")
            End If
            sb.Append("and (item.company_id= " & company_id & " and item.company_id=" & company_id & ")")
            ' Keeps printing descriptions that belong to no customer or to this customer. The
            ' customer code is upper-cased and trimmed to match.
            sb.Append(" and (vw_pd.customer_code is null or vw_pd.customer_code=@CustomerCode) ")
            sb.Append("and item.item_code=@ItemCode ")
            sb.Append("and item.item_status='A' ")

            m_DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = m_DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            If UOM IsNot Nothing Then
                da.SelectCommand.Parameters.AddWithValue("@UOMAlias", UOM)
                da.SelectCommand.Parameters.AddWithValue("@UOM", UOM.ToUpper.Trim)
            End If
            da.SelectCommand.Parameters.AddWithValue("@CustomerCode", If(CustomerCode, String.Empty).ToUpper.Trim)
            da.SelectCommand.Parameters.AddWithValue("@ItemCode", If(strItemCode, String.Empty))
            da.Fill(ds, "ItemInfoByCode")
            da.Dispose()
            m_DBSetting.CloseDB()

            sb = Nothing
            ' no records returned - try again without packing detailed
            If ds.Tables.Contains("ItemInfoByCode") AndAlso ds.Tables("ItemInfoByCode").Rows.Count = 0 Then
                ds = New DataSet
                If UOM IsNot Nothing Then
                    ds = Me.GetSOQuoteItemInfobyItemCode(company_id, strItemCode, UOM)
                Else
                    ds = Me.GetSOQuoteItemInfobyItemCode(company_id, strItemCode)
                End If
            End If

        Catch ex As Exception
            da.Dispose()
            m_DBSetting.CloseDB()
            sb = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Reads sales_order_revision_id of the current revision for an order number and company. The
    ''' result stays -1 when the value is DBNull or a SqlException is shown. When no row matches,
    ''' ExecuteScalar yields Nothing, which passes the DBNull test and is assigned as 0.
    ''' </summary>
    Public Shared Function GetLatestRevisioNo(ByRef dbset As DBsetting, ByVal SONO As String, ByVal CompanyID As Integer) As Integer
        Dim RevNo As Integer = -1
        Try
            Using RevCmd As New SqlCommand
                dbset.OpenDB()
                RevCmd.Connection = dbset.DBConnection
                RevCmd.CommandText = "select sales_order_revision_id from SalesOrderRevision where order_no=@OrderNo and company_id=" & CompanyID & " and is_current_revision=1"
                RevCmd.Parameters.AddWithValue("@OrderNo", If(SONO, String.Empty))
                If Not Convert.IsDBNull(RevCmd.ExecuteScalar) Then
                    RevNo = RevCmd.ExecuteScalar
                End If
            End Using
        Catch ex As SqlException
            MsgBox(ex.Message)
        Finally
            dbset.CloseDB()
        End Try

        Return RevNo
    End Function
    ''' <summary> Get the tax scheme for Invoice insertion if revision availabe. Otherwise, empty string will be returned. </summary>
    ''' <returns>tax scheme (GST No.)</returns>
    Public Shared Function GetTxnTaxSchemeForInvoiceInsert(ByRef dbset As DBsetting, ByVal SONO As String, ByVal CompanyID As Integer) As String
        ' Starts empty, and stays empty when no current revision exists or its tax_registered_id
        ' is NULL. Both Nothing and DBNull are tested before CStr.
        Dim strTaxSchemeText As String = String.Empty
        Try
            Using RevCmd As New SqlCommand
                dbset.OpenDB()
                RevCmd.Connection = dbset.DBConnection
                RevCmd.CommandText = "select tax_registered_id from SalesOrderRevision where order_no=@OrderNo and company_id=" & CompanyID & " and is_current_revision=1"
                RevCmd.Parameters.AddWithValue("@OrderNo", If(SONO, String.Empty))
                Dim taxScheme As Object = RevCmd.ExecuteScalar
                If taxScheme IsNot Nothing AndAlso Not Convert.IsDBNull(taxScheme) Then
                    strTaxSchemeText = CStr(taxScheme)
                End If
            End Using
        Catch ex As SqlException
            ' A SqlException is shown in a message box and the empty string is returned. The
            ' Finally block closes the connection either way.
            MsgBox(ex.Message)
        Finally
            dbset.CloseDB()
        End Try
        Return strTaxSchemeText
    End Function

    ''' <summary>
    ''' General item lookup with no customer filter. It returns price, cost, average cost and
    ''' packing rows for an active item of the company, and takes gst_tax_id from
    ''' vw_SalesConfiguration for the same item and company.
    ''' </summary>
    Public Function GetSOQuoteItemInfobyItemCode(ByVal company_id As Integer, ByVal strItemCode As String, Optional ByVal UOM As String = Nothing) As DataSet

        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As System.Text.StringBuilder = Nothing

        Try
            da = New SqlClient.SqlDataAdapter
            ds = New DataSet

            sb = New StringBuilder
            sb.Append("select item.item_id,isnull(ibp.bin_pallet,'') bin_pallet,item.item_code,item.item_long_desc,ppd.uom,")
            ' The UOM handling matches the customer version: the alias comes from the raw UOM
            ' text, and the ppd.uom filter uses the upper-cased, trimmed UOM.
            If UOM IsNot Nothing Then
                sb.Append("isnull((select top 1 prod_uom.alias_name from product_packing_detail prod_uom where prod_uom.alias_name=@UOMAlias),ppd.uom) uom_name,")
            Else
                sb.Append("isnull(ppd.alias_name,ppd.uom) uom_name,")
            End If
            sb.Append("ppd.price_gst_excluded unit_price,ppd.cost, ")
            sb.Append("item.avg_cost item_avg_cost, ")
            sb.Append("vw_pd.chinese_description as [description], ")
            sb.Append("item.avg_cost transaction_avg_cost, ")
            sb.Append("vw_sc.gst_tax_id,'' description from item ")
            sb.Append("inner join vw_product_packing_detail ppd on item.item_id=ppd.item_id ")
            ' Here the bin/pallet join uses the item's own company_id, whereas the customer
            ' version uses the company_id argument.
            sb.Append("left join ItemCustomerBinLocAndPallet ibp on ibp.company_id=item.company_id and item.item_code=ibp.Item_code and ppd.alias_name_purchase=ibp.uom ")
            sb.Append("left join vw_SalesConfiguration vw_sc on ppd.item_id=vw_sc.item_id and vw_sc.company_id=item.company_id ")
            sb.Append("left join vw_PrintingDesc vw_pd on item.item_code = vw_pd.item_code ")
            sb.Append("where item.item_id=ppd.item_id ")
            If UOM IsNot Nothing Then
                sb.Append("and ppd.uom=@UOM ")
            Else
                sb.Append("and ppd.uom is not null ")
            End If
            sb.Append("and item.item_status='A' ")
            ' The brackets group the company and item-code tests, so both must hold together with
            ' the status and UOM tests above.
            sb.Append("and (item.company_id= " & company_id & " ")
            sb.Append("and item.item_code=@ItemCode ")
            sb.Append(")")

            m_DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = m_DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            If UOM IsNot Nothing Then
                da.SelectCommand.Parameters.AddWithValue("@UOMAlias", UOM)
                da.SelectCommand.Parameters.AddWithValue("@UOM", UOM.ToUpper.Trim)
            End If
            da.SelectCommand.Parameters.AddWithValue("@ItemCode", If(strItemCode, String.Empty))
            da.Fill(ds, "ItemInfoByCode")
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

End Class
#End If

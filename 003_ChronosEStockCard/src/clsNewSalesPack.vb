' Keeps the data of one packing list being edited (its number, company and revision key, the
' revision header, its detail lines, attachments and the conversion link it came from) and moves
' it to and from SQL Server. Query methods build SQL text, open the shared DBsetting, fill a
' DataSet and close it again, returning an empty DataSet on error. Save runs SaveMaster,
' SaveMasterRev, SaveRevRelDetail, SaveAttachment and SaveSalesRelations in that order inside one
' T-SQL transaction on the shared connection, because SaveMaster assigns the numbers the later
' steps write. ConfirmTxn and VoidTxn change the status of a saved revision.
Imports System.Text
Imports System.Data.SqlClient


Public Class clsNewSalesPack

#Region "Structure"
    ''' <summary>
    ''' Identifies the packing list being saved. strTxnNo is stored as DO_No in the packing table; a
    ''' blank value or "NEW" makes SaveMaster draw a number. intRevTxnNo is the revision key
    ''' (Rev_No); -1 means SaveMaster draws a new one, and SaveMasterRev and SaveRevRelDetail refuse
    ''' to run while it is still -1. An intCompanyID of 0 makes Save return False before touching
    ''' the database.
    ''' </summary>
    Public Structure SalesPackMasterTable
        Dim strTxnNo As String
        Dim intCompanyID As Integer
        Dim intRevTxnNo As Integer
    End Structure

    ''' <summary>
    ''' Header values of one revision. SaveMasterRev writes only the first element of the list built
    ''' by AddMasterRev. Date reserve columns 9 and 10 holding InitializeDefaultDate are written as
    ''' NULL, and bMultipleCust is sent as 1 or 0. strSalesRep must not be Nothing, because
    ''' SaveMasterRev calls ToString on it and the resulting exception is not a SqlException, so it
    ''' leaves through Save's Catch with False.
    ''' </summary>
    Public Structure SalesPackingRevRelTable
        Dim strRevisionNo As String
        Dim strStatus As String
        Dim dtTxnDate As Date
        Dim strCreator As String
        Dim strModUser As String
        Dim dtModDate As Date
        Dim bMultipleCust As Boolean
        Dim strCustCode As String
        Dim strCustName As String
        Dim strBillTo As String
        Dim strContact As String
        Dim strTelNo As String
        Dim strFaxNo As String
        Dim strCustPoNo As String
        Dim strPayTerm As String
        Dim strSalesRep As String
        Dim strCurrency As String
        Dim strShipTo As String
        Dim bShipToSame As Boolean
        Dim strRemark As String
        Dim PackBy As String
        Dim Priority As String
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
    End Structure

    ''' <summary>
    ''' Selects what the GetTransaction methods load. strType picks the query branch, and a value no
    ''' branch handles yields an empty DataSet. intRevTxnNo is placed in the SQL as a number, while
    ''' strPackNo and strSONO go through EscapeQuote or a parameter.
    ''' </summary>
    Public Structure GetTxnCriteria
        Dim strPackNo As String
        Dim strSONO As String
        Dim intRevTxnNo As Integer
        Dim strType As String
    End Structure

    ''' <summary>
    ''' One detail line of a revision, as written by SaveRevRelDetail. intIdx becomes the detail id
    ''' column, so callers number lines in the order they should be read back. strTxnNo is the
    ''' source document number stored in the reference column, and strTxnType, defaulting to "DO",
    ''' decides which source lookup fills the reference-type column. The company ID written on
    ''' insert comes from the master row.
    ''' </summary>
    Public Class SalesPackRevRelDetailTable
        Public intIdx As Integer
        Public intRevTxnNo As Integer
        Public strTxnNo As String
        Public strTxnType As String = "DO"
        Public strItemCode As String
        Public dlbQty As Double = 0
        Public strUOM As String
        Public strPackageNo As String
        Public strDimension As String
        Public strWeight As String
        Public dblReserveCol1 As Double = 0
        Public dblReserveCol2 As Double = 0
        Public strReserveCol3 As String
        Public strReserveCol4 As String
        Public strReserveCol5 As String
        Public intCompanyID As Integer
        Public MoreDesc As String = String.Empty
    End Class

    ''' <summary>
    ''' Search filters for the three list searches; fields left empty add no condition.
    ''' strShippingNo and strDONO have no initial value, so the search that trims them throws on
    ''' Nothing and returns an empty DataSet; set them before calling GetSalesPackDetailByShipping
    ''' or GetSalesPackDetailByDeliveryOrder. The date range is used only when both TxnDateFrom and
    ''' TxnDateTo differ from InitializeDefaultDate.
    ''' </summary>
    Public Class SearchSalesPackCriteria
        Public strSoNo As String = String.Empty
        Public strPackNo As String = String.Empty
        Public strShippingNo As String
        Public strDONO As String
        Public strCustomer As String = String.Empty
        Public strStatus As String = String.Empty
        Public CustomerName As String = String.Empty
        Public CreatorUser As String = String.Empty
        Public TxnDateFrom As Date
        Public TxnDateTo As Date
        Public ModUser As String = String.Empty
        Public SalesPerson As String = String.Empty
    End Class

#End Region

#Region "Variable & Property"
    ''' <summary>
    ''' Because this is a structure, MasterRow returns a copy: callers assign a whole filled value,
    ''' and read it back after Save to see the transaction and revision numbers that SaveMaster
    ''' generated into this field.
    ''' </summary>
    Dim m_MasterRow As clsNewSalesPack.SalesPackMasterTable
    Dim m_DBSetting As DBsetting
    ''' <summary>
    ''' Attachment rows bound to the screen; SaveAttachment acts only on rows whose
    ''' AttachRowStateFld equals RowState_Delete and stamps them with the current revision.
    ''' </summary>
    Dim m_AttachmentTable As DataTable
    ''' <summary>
    ''' Source-document link read by SaveSalesRelations during Save; its AlreadyConvert flag is set
    ''' after the relation row is written, so saving the same object again writes no second
    ''' relation.
    ''' </summary>
    Dim m_ConvertToInfo As SalesModuleConvertToInfo
    ''' <summary>
    ''' Revision headers and detail lines queued by the Add methods. The constructor creates both
    ''' lists, so they are empty rather than Nothing until filled. Save does not clear them, so
    ''' reusing this object for another save needs ClearMasterRev and ClearRevDetail first.
    ''' </summary>
    Dim m_MasterRevList As ArrayList = Nothing
    Dim m_RevDetailList As ArrayList = Nothing

    Public Property DBSetting() As DBsetting
        Get
            Return m_DBSetting
        End Get
        Set(ByVal value As DBsetting)
            m_DBSetting = value
        End Set
    End Property

    Public Property MasterRow() As clsNewSalesPack.SalesPackMasterTable
        Get
            Return m_MasterRow
        End Get
        Set(ByVal value As clsNewSalesPack.SalesPackMasterTable)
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
            Return m_ConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            m_ConvertToInfo = value
        End Set
    End Property
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Keeps the caller's DBsetting object itself, so every method here opens, uses and closes that
    ''' same connection; Save and ConfirmTxn depend on this, because their helper steps run on its
    ''' DBConnection without opening it again.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        m_DBSetting = dbSet
        m_MasterRevList = New ArrayList
        m_RevDetailList = New ArrayList

    End Sub
#End Region

#Region "Method"

#Region "Private Method"
    ''' <summary>
    ''' Queues a revision header. SaveMasterRev reads only item 0, so a second call without
    ''' ClearMasterRev has no effect on what is saved.
    ''' </summary>
    Public Sub AddMasterRev(ByVal _Row As clsNewSalesPack.SalesPackingRevRelTable)
        m_MasterRevList.Add(_Row)
    End Sub

    ''' <summary>
    ''' Queues a detail line; SaveRevRelDetail inserts the queued lines in list order after deleting
    ''' the revision's existing detail rows.
    ''' </summary>
    Public Sub AddRevDetail(ByVal _Row As clsNewSalesPack.SalesPackRevRelDetailTable)
        m_RevDetailList.Add(_Row)
    End Sub

    Public Sub ClearRevDetail()
        m_RevDetailList.Clear()
    End Sub

    Public Sub ClearMasterRev()
        m_MasterRevList.Clear()
    End Sub


#End Region

#Region "Public Method"
    ''' <summary>
    ''' Lists the sales order, packing number, quantity and revision of packing lines for one item
    ''' code within a company. The SQL refers to the aliases DOR, DOP and SO, so the table-name
    ''' constants must carry those aliases. The rev join matches DOR.ToRev_No to DOP.Rev_No, and the
    ''' sales-order join is a LEFT JOIN, so lines without a matching order revision still appear.
    ''' DISTINCT collapses duplicate rows the joins can produce.
    ''' </summary>
    Public Function GetSalesPackDetailsByItemCode(ByVal company_id As Integer, ByVal strItemCode As String) As DataSet
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing

        Try

            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            sb.Append("Select Distinct DOR.SO_NO,DOR.SO_NO AS ReferenceNo,DOR.Pack_No,DOR.Item_Code,DOR.Qty,DOR.ToRev_No AS Revision_No") 'ToRev_No for 3 lvl so only show record ToRev_No
            sb.Append(" From " & SalesPackingTBL)
            sb.Append(" INNER JOIN " & SalesPackingRevRelTBL & " ON DOR.DO_NO=DOP.DO_NO AND DOR.ToRev_No=DOP.Rev_No")
            sb.Append(" LEFT JOIN " & SalesOrderTBL)
            sb.Append(" ON DOR.SO_NO = SO.SO_NO AND DOR.ToRev_No = SO.Rev_No")
            sb.Append(" WHERE DOR.Company_ID = " & company_id)
            sb.Append(" AND DOR.Item_Code = @ItemCode")

            ' OpenDB opens the connection before Fill; an adapter leaves a connection it did not
            ' open itself open, so the CloseDB call after Fill is what releases it.
            DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            ' If maps Nothing to an empty string; a parameter whose value is Nothing counts as not
            ' supplied and the command would fail, whereas an empty string only matches empty item
            ' codes.
            da.SelectCommand.Parameters.AddWithValue("@ItemCode", If(strItemCode, String.Empty))
            da.Fill(ds, "TABLE1")

            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing

        Catch ex As Exception
            ' The adapter was created first in the Try, so it exists here. The connection is
            ' closed and the empty or partly filled DataSet is returned, which the caller cannot
            ' tell apart from a search with no hits.
            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing
        End Try

        Return ds

    End Function


    ''' <summary>
    ''' Searches packing revisions by delivery-order reference and the other filters. Each non-empty
    ''' filter adds an AND ... LIKE '%value%' clause after EscapeQuote, so matching is by substring.
    ''' For example strDONO = "D01" and strStatus = "OPEN" append AND DOR.Ref_No like'%D01%' AND
    ''' DOR.Status like '%OPEN%' after the company condition. strCustomer and CustomerName both test
    ''' Cust_Name, and both clauses apply when both are set.
    ''' </summary>
    Public Function GetSalesPackDetailByDeliveryOrder(ByVal company_id As Integer, ByVal SearchSalesPackCriteria As SearchSalesPackCriteria) As DataSet
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Dim strWhere As String

        Try

            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            strWhere = String.Empty
            ' strDONO has no initial value, so it must be set; Nothing throws here and the method
            ' returns its empty DataSet.
            If SearchSalesPackCriteria.strDONO.Trim <> String.Empty Then
                strWhere &= " AND DOR.Ref_No like'%" & EscapeQuote(SearchSalesPackCriteria.strDONO) & "%'"
            End If

            If SearchSalesPackCriteria.strCustomer.Trim <> String.Empty Then
                strWhere &= " AND DOR.Cust_Name like'%" & EscapeQuote(SearchSalesPackCriteria.strCustomer) & "%'"
            End If

            If SearchSalesPackCriteria.strPackNo.Trim <> String.Empty Then
                strWhere &= " AND DOP.Do_No like '%" & EscapeQuote(SearchSalesPackCriteria.strPackNo) & "%' "
            End If

            If SearchSalesPackCriteria.strStatus.Trim <> String.Empty Then
                strWhere &= " AND DOR.Status like '%" & EscapeQuote(SearchSalesPackCriteria.strStatus) & "%'"
            End If


            If SearchSalesPackCriteria.CustomerName.Trim <> String.Empty Then
                strWhere &= " AND DOR.Cust_Name like '%" & EscapeQuote(SearchSalesPackCriteria.CustomerName) & "%'"
            End If

            If SearchSalesPackCriteria.CreatorUser.Trim <> String.Empty Then
                strWhere &= " AND DOR.CreatorUserID like'%" & EscapeQuote(SearchSalesPackCriteria.CreatorUser) & "%'"
            End If

            If SearchSalesPackCriteria.ModUser.Trim <> String.Empty Then
                strWhere &= " AND DOR.ModifyUserID like '%" & EscapeQuote(SearchSalesPackCriteria.ModUser) & "%'"
            End If

            If SearchSalesPackCriteria.SalesPerson.Trim <> String.Empty Then
                strWhere &= " AND DOR.Sales_Rep-- + DOR.SalesPerson like'%" & EscapeQuote(SearchSalesPackCriteria.SalesPerson) & "%'"
            End If

            ' Both bounds are inclusive and formatted with ComnDate as text; if only one of the
            ' two dates is set, no date condition is added at all.
            If IsDate(SearchSalesPackCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesPackCriteria.TxnDateTo) Then
                If SearchSalesPackCriteria.TxnDateFrom <> CDate(InitializeDefaultDate) AndAlso SearchSalesPackCriteria.TxnDateTo <> CDate(InitializeDefaultDate) Then
                    strWhere &= " AND DOR.Txn_Date>='" & Format(SearchSalesPackCriteria.TxnDateFrom, ComnDate) & "'" & _
                                " AND DOR.Txn_Date<='" & Format(SearchSalesPackCriteria.TxnDateTo, ComnDate) & "'"
                End If
            End If

            ' Every row gets the constant SalesDO_Type as PackRefType, plus the PackReferenceNo
            ' and PackRevisionNo aliases, followed by all rev columns; callers read these alias
            ' names.
            sb.Append("SELECT Distinct DOR.DO_NO AS PackReferenceNo")
            sb.Append(",'" & SalesDO_Type & "' AS PackRefType")
            sb.Append(",DOR.Rev_No AS PackRevisionNo")
            sb.Append(",DOR.* ")
            sb.Append(" From " & SalesPackingTBL)
            sb.Append(" INNER JOIN " & SalesPackingRevRelTBL & " ON DOR.DO_NO=DOP.DO_NO AND DOR.ToRev_No=DOP.Rev_No")
            sb.Append(" WHERE DOR.Company_ID= " & company_id & "")

            ' Each clause already starts with AND, so it can follow the company condition
            ' directly.
            If strWhere.Trim <> String.Empty Then
                sb.Append(strWhere)
            End If

            DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(ds, "TABLE")

            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Same search as GetSalesPackDetailByDeliveryOrder except that the reference filter comes from
    ''' strShippingNo; the result shape and the swallowed-error behaviour are identical.
    ''' </summary>
    Public Function GetSalesPackDetailByShipping(ByVal company_id As Integer, ByVal SearchSalesPackCriteria As SearchSalesPackCriteria) As DataSet
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Dim strWhere As String

        Try

            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            strWhere = String.Empty
            ' strShippingNo has no initial value in SearchSalesPackCriteria; Nothing here throws,
            ' the Catch closes the connection and the empty DataSet is returned.
            If SearchSalesPackCriteria.strShippingNo.Trim <> String.Empty Then
                strWhere &= " AND DOR.Ref_No like'%" & EscapeQuote(SearchSalesPackCriteria.strShippingNo) & "%'"
            End If

            If SearchSalesPackCriteria.strCustomer.Trim <> String.Empty Then
                strWhere &= " AND DOR.Cust_Name like'%" & EscapeQuote(SearchSalesPackCriteria.strCustomer) & "%'"
            End If

            If SearchSalesPackCriteria.strPackNo.Trim <> String.Empty Then
                strWhere &= " AND DOP.Do_No like '%" & EscapeQuote(SearchSalesPackCriteria.strPackNo) & "%' "
            End If

            If SearchSalesPackCriteria.strStatus.Trim <> String.Empty Then
                strWhere &= " AND DOR.Status like '%" & EscapeQuote(SearchSalesPackCriteria.strStatus) & "%'"
            End If

            If SearchSalesPackCriteria.CustomerName.Trim <> String.Empty Then
                strWhere &= " AND DOR.Cust_Name like '%" & EscapeQuote(SearchSalesPackCriteria.CustomerName) & "%'"
            End If

            If SearchSalesPackCriteria.CreatorUser.Trim <> String.Empty Then
                strWhere &= " AND DOR.CreatorUserID like'%" & EscapeQuote(SearchSalesPackCriteria.CreatorUser) & "%'"
            End If

            If SearchSalesPackCriteria.ModUser.Trim <> String.Empty Then
                strWhere &= " AND DOR.ModifyUserID like '%" & EscapeQuote(SearchSalesPackCriteria.ModUser) & "%'"
            End If

            If SearchSalesPackCriteria.SalesPerson.Trim <> String.Empty Then
                strWhere &= " AND DOR.Sales_Rep-- + DOR.SalesPerson like'%" & EscapeQuote(SearchSalesPackCriteria.SalesPerson) & "%'"
            End If

            If IsDate(SearchSalesPackCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesPackCriteria.TxnDateTo) Then
                If SearchSalesPackCriteria.TxnDateFrom <> CDate(InitializeDefaultDate) AndAlso SearchSalesPackCriteria.TxnDateTo <> CDate(InitializeDefaultDate) Then
                    strWhere &= " AND DOR.Txn_Date>='" & Format(SearchSalesPackCriteria.TxnDateFrom, ComnDate) & "'" & _
                                " AND DOR.Txn_Date<='" & Format(SearchSalesPackCriteria.TxnDateTo, ComnDate) & "'"
                End If
            End If

            sb.Append("SELECT Distinct DOR.DO_NO AS PackReferenceNo")
            sb.Append(",'" & SalesDO_Type & "' AS PackRefType")
            sb.Append(",DOR.Rev_No AS PackRevisionNo")
            sb.Append(",DOR.* ")
            sb.Append(" From " & SalesPackingTBL)
            sb.Append(" INNER JOIN " & SalesPackingRevRelTBL & " ON DOR.DO_NO=DOP.DO_NO AND DOR.ToRev_No=DOP.Rev_No")
            sb.Append(" WHERE DOR.Company_ID= " & company_id & "")

            If strWhere.Trim <> String.Empty Then
                sb.Append(strWhere)
            End If

            DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(ds, "TABLE")

            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing
        End Try

        Return ds

    End Function


    ''' <summary>
    ''' Shared check used without an instance. Counts live Sales_SalesPacking rows whose From_Rev_No
    ''' is the given revision; DeletedBy IS NULL excludes rows VoidTxn has stamped, so a voided
    ''' revision reports False. Any error also yields False, and Finally closes the connection on
    ''' every path.
    ''' </summary>
    Public Shared Function IsSalesPackingStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean
        Dim isExist As Boolean = False

        Try
            dbset.OpenDB()

            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = dbset.DBConnection

            cmd.CommandText = "Select Count(*) From Sales_SalesPacking Where From_Rev_No=" & RevTxnNo & " AND DeletedBy IS NULL "
            If GetInteger(cmd.ExecuteScalar) <> 0 Then
                isExist = True
            Else
                isExist = False
            End If


        Catch ex As Exception

        Finally
            dbset.CloseDB()
        End Try

        Return isExist
    End Function


    ''' <summary>
    ''' Same search again, with the first filter on DOR.SO_NO from strSoNo; every string filter this
    ''' method reads has an empty default, so a freshly created criteria object can be passed as is.
    ''' </summary>
    Public Function GetSalesPackDetail(ByVal company_id As Integer, ByVal SearchSalesPackCriteria As SearchSalesPackCriteria) As DataSet
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Dim strWhere As String

        Try

            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            strWhere = String.Empty
            If SearchSalesPackCriteria.strSoNo.Trim <> String.Empty Then
                strWhere &= " AND DOR.SO_NO like'%" & EscapeQuote(SearchSalesPackCriteria.strSoNo) & "%'"
            End If

            If SearchSalesPackCriteria.strCustomer.Trim <> String.Empty Then
                strWhere &= " AND DOR.Cust_Name like'%" & EscapeQuote(SearchSalesPackCriteria.strCustomer) & "%'"
            End If

            If SearchSalesPackCriteria.strPackNo.Trim <> String.Empty Then
                strWhere &= " AND DOP.Do_No like '%" & EscapeQuote(SearchSalesPackCriteria.strPackNo) & "%' "
            End If

            If SearchSalesPackCriteria.strStatus.Trim <> String.Empty Then
                strWhere &= " AND DOR.Status like '%" & EscapeQuote(SearchSalesPackCriteria.strStatus) & "%'"
            End If

            If SearchSalesPackCriteria.CustomerName.Trim <> String.Empty Then
                strWhere &= " AND DOR.Cust_Name like '%" & EscapeQuote(SearchSalesPackCriteria.CustomerName) & "%'"
            End If

            If SearchSalesPackCriteria.CreatorUser.Trim <> String.Empty Then
                strWhere &= " AND DOR.CreatorUserID like'%" & EscapeQuote(SearchSalesPackCriteria.CreatorUser) & "%'"
            End If

            If SearchSalesPackCriteria.ModUser.Trim <> String.Empty Then
                strWhere &= " AND DOR.ModifyUserID like '%" & EscapeQuote(SearchSalesPackCriteria.ModUser) & "%'"
            End If

            If SearchSalesPackCriteria.SalesPerson.Trim <> String.Empty Then
                strWhere &= " AND DOR.Sales_Rep-- + DOR.SalesPerson like'%" & EscapeQuote(SearchSalesPackCriteria.SalesPerson) & "%'"
            End If

            If IsDate(SearchSalesPackCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesPackCriteria.TxnDateTo) Then
                If SearchSalesPackCriteria.TxnDateFrom <> CDate(InitializeDefaultDate) AndAlso SearchSalesPackCriteria.TxnDateTo <> CDate(InitializeDefaultDate) Then
                    strWhere &= " AND DOR.Txn_Date>='" & Format(SearchSalesPackCriteria.TxnDateFrom, ComnDate) & "'" & _
                                " AND DOR.Txn_Date<='" & Format(SearchSalesPackCriteria.TxnDateTo, ComnDate) & "'"
                End If
            End If

            sb.Append("SELECT Distinct DOR.DO_NO AS PackReferenceNo")
            sb.Append(",'" & SalesDO_Type & "' AS PackRefType")
            sb.Append(",DOR.Rev_No AS PackRevisionNo")
            sb.Append(",DOR.* ")
            sb.Append(" From " & SalesPackingTBL)
            sb.Append(" INNER JOIN " & SalesPackingRevRelTBL & " ON DOR.DO_NO=DOP.DO_NO AND DOR.ToRev_No=DOP.Rev_No")
            sb.Append(" WHERE DOR.Company_ID= " & company_id & "")

            If strWhere.Trim <> String.Empty Then
                sb.Append(strWhere)
            End If

            DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(ds, "TABLE")

            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Returns every packing revision of the company, ordered by DO_NO, using the caller's
    ''' DBsetting because the method is Shared. Company ID is the only filter; an error returns an
    ''' empty DataSet.
    ''' </summary>
    Public Shared Function Lookup_Pack_List(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing

        Try

            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            sb.Append("SELECT Distinct DOR.DO_NO AS PackReferenceNo")
            sb.Append(",'" & SalesDO_Type & "' AS PackRefType")
            sb.Append(",DOR.Rev_No AS PackRevisionNo")
            sb.Append(",DOR.*")
            sb.Append(" From " & SalesPackingTBL)
            sb.Append(" INNER JOIN " & SalesPackingRevRelTBL & " ON DOR.DO_NO=DOP.DO_NO AND DOR.ToRev_No=DOP.Rev_No")
            sb.Append(" WHERE DOR.Company_ID= " & company_id & "")
            sb.Append(" Order by DOR.DO_NO")

            dbset.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbset.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(ds, "TABLE")

            da.Dispose()
            dbset.CloseDB()

            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            dbset.CloseDB()

            sb = Nothing
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Builds the same company-wide select and ordering as Lookup_Pack_List on the caller's
    ''' DBsetting.
    ''' </summary>
    Public Shared Function Lookup_Pack_By_Pick(ByRef dbset As DBsetting, ByVal company_id As Integer, ByVal Customer As String) As DataSet
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing

        Try

            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            sb.Append("SELECT distinct DOR.DO_NO AS PackReferenceNo")
            sb.Append(",'" & SalesDO_Type & "' AS PackRefType")
            sb.Append(",DOR.Rev_No AS PackRevisionNo")
            sb.Append(",DOR.*")
            sb.Append(" From " & SalesPackingTBL)
            sb.Append(" INNER JOIN " & SalesPackingRevRelTBL & " ON DOR.DO_NO=DOP.DO_NO AND DOR.ToRev_No=DOP.Rev_No")
            sb.Append(" WHERE DOR.Company_ID= " & company_id & "")
            sb.Append(" Order by DOR.DO_NO")

            dbset.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbset.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(ds, "TABLE")

            da.Dispose()
            dbset.CloseDB()

            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            dbset.CloseDB()

            sb = Nothing
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Replaces the caller's DataSet with a new one holding an empty MASTER table; because ds is
    ''' ByRef, the variable passed in is reassigned and any DataSet it referenced is left untouched.
    ''' Columns added without a type are strings; the explicit Integer, Date, Boolean and Double
    ''' types decide what values rows will accept.
    ''' </summary>
    Public Shared Sub FillSalesPackListMasterScheme(ByRef ds As DataSet)

        ds = Nothing
        ds = New DataSet
        ds.Tables.Add("MASTER")

        ds.Tables("MASTER").Columns.Add("DOS_RefTxnID")
        ds.Tables("MASTER").Columns.Add(PackRefTypeFld)
        ds.Tables("MASTER").Columns(PackRefTypeFld).DataType = GetType(Integer)
        ds.Tables("MASTER").Columns.Add(PackRefNoFld)
        ds.Tables("MASTER").Columns(PackRefNoFld).DataType = GetType(Integer)
        ds.Tables("MASTER").Columns.Add(PackRefRevNoFld)
        ds.Tables("MASTER").Columns.Add(PackRef_TxnNo)
        ds.Tables("MASTER").Columns.Add(PackRevRelToTxnNoFld)
        ds.Tables("MASTER").Columns(PackRevRelToTxnNoFld).DataType = GetType(Date)
        ds.Tables("MASTER").Columns.Add(PackRevRel_ToRevNoFld)
        ds.Tables("MASTER").Columns(PackRevRel_ToRevNoFld).DataType = GetType(Boolean)
        ds.Tables("MASTER").Columns.Add(CustCodeFld)
        ds.Tables("MASTER").Columns.Add(CustNameFld)
        ds.Tables("MASTER").Columns.Add(BillToFld)
        ds.Tables("MASTER").Columns.Add(ContactFld)
        ds.Tables("MASTER").Columns.Add(TelNoFld)
        ds.Tables("MASTER").Columns.Add(CustPoNoFld)
        ds.Tables("MASTER").Columns.Add(PayTermFld)
        ds.Tables("MASTER").Columns.Add(SalesRepFld)
        ds.Tables("MASTER").Columns.Add(CurrencyFld)
        ds.Tables("MASTER").Columns.Add(ShipToFld)
        ds.Tables("MASTER").Columns.Add(ShipToSameFld)
        ds.Tables("MASTER").Columns(ShipToSameFld).DataType = GetType(Boolean)
        ' New rows get False rather than DBNull for ShipToSame, so code reading it as Boolean does
        ' not meet a null.
        ds.Tables("MASTER").Columns(ShipToSameFld).DefaultValue = False
        ds.Tables("MASTER").Columns.Add(Reserve1FLD)
        ds.Tables("MASTER").Columns.Add(Reserve2FLD)
        ds.Tables("MASTER").Columns.Add(Reserve3FLD)
        ds.Tables("MASTER").Columns.Add(Reserve4FLD)
        ds.Tables("MASTER").Columns.Add(Reserve5FLD)
        ds.Tables("MASTER").Columns.Add(Reserve6FLD)
        ds.Tables("MASTER").Columns.Add(Reserve7FLD)
        ds.Tables("MASTER").Columns.Add(Reserve8FLD)
        ds.Tables("MASTER").Columns.Add(Reserve9FLD)
        ds.Tables("MASTER").Columns(Reserve9FLD).DataType = GetType(Date)
        ds.Tables("MASTER").Columns.Add(Reserve10FLD)
        ds.Tables("MASTER").Columns(Reserve10FLD).DataType = GetType(Date)
        ds.Tables("MASTER").Columns.Add(Reserve11FLD)
        ds.Tables("MASTER").Columns(Reserve11FLD).DataType = GetType(Double)
        ds.Tables("MASTER").Columns.Add(Reserve12FLD)
        ds.Tables("MASTER").Columns(Reserve12FLD).DataType = GetType(Double)
        ds.Tables("MASTER").Columns.Add(Reserve13FLD)
        ds.Tables("MASTER").Columns(Reserve13FLD).DataType = GetType(Double)
        ds.Tables("MASTER").Columns.Add(Reserve14FLD)
        ds.Tables("MASTER").Columns(Reserve14FLD).DataType = GetType(Double)
        ds.Tables("MASTER").Columns.Add(Reserve15FLD)

    End Sub

    ''' <summary>
    ''' Same pattern for an empty DETAILS table, again replacing the caller's DataSet: item number
    ''' is Integer, quantity and both price columns are Double, every other column is a string.
    ''' </summary>
    Public Shared Sub FillSalesPackListDetailScheme(ByRef ds As DataSet)

        ds = Nothing
        ds = New DataSet
        ds.Tables.Add("DETAILS")

        ds.Tables("DETAILS").Columns.Add(ItemNoFld, GetType(Integer))
        ds.Tables("DETAILS").Columns.Add(ItemCodeFld)
        ds.Tables("DETAILS").Columns.Add(ItemDescFld)
        ds.Tables("DETAILS").Columns.Add(LocationFld)
        ds.Tables("DETAILS").Columns.Add(BatchNoFld)
        ds.Tables("DETAILS").Columns.Add(DODetailQtyFld)
        ds.Tables("DETAILS").Columns(DODetailQtyFld).DataType = GetType(Double)
        ds.Tables("DETAILS").Columns.Add(DODetailUOMFld)
        ds.Tables("DETAILS").Columns.Add(DODetailUnitPriceFld)
        ds.Tables("DETAILS").Columns(DODetailUnitPriceFld).DataType = GetType(Double)
        ds.Tables("DETAILS").Columns.Add(DODetailTotalPriceFld)
        ds.Tables("DETAILS").Columns(DODetailTotalPriceFld).DataType = GetType(Double)
        ds.Tables("DETAILS").Columns.Add(ItemTypeFld)
        ds.Tables("DETAILS").Columns.Add(IsServiceChargeFld)
        ds.Tables("DETAILS").Columns.Add(TaxCodeFld)
        ds.Tables("DETAILS").Columns.Add(DetailSalesUOMFld)
        ds.Tables("DETAILS").Columns.Add(DetailPurUOMFld)
        ds.Tables("DETAILS").Columns.Add(DetailExchangeRateFld)

    End Sub
    ''' <summary>
    ''' Loads all attachment rows recorded against one revision into a table named after
    ''' SalesPackAttachTBL. There is no DeletedBy condition, so rows soft-deleted by SaveAttachment
    ''' come back too, with their AttachFlag set to 'D'.
    ''' </summary>
    Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing

        Try
            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            sb.Append("SELECT * ")
            sb.Append(" FROM " & SalesPackAttachTBL)
            sb.Append(" WHERE PackRevTxnNo = " & TxnCriteria.intRevTxnNo)

            DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(ds, SalesPackAttachTBL)

            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing
        Catch ex As Exception
            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Loads the header of a packing list into a table named SalesPackMasterTXN. For
    ''' SalesPackingTXN the select list starts with literal So_no and PackNo values from the
    ''' criteria, appends the SQL text held in CurrencyCode, ShipToCode, PackBy, Remark, attachment
    ''' and PackingRevisionRemark, and reads packing rows whose From_Rev_No is the requested
    ''' revision. For ViewPackRevisionTXN it reads the revision's columns plus configured custom
    ''' columns. Any other type leaves the SQL empty, the fill throws, and an empty DataSet is
    ''' returned.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Dim strWhere As String

        Try
            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            strWhere = String.Empty
            Select Case TxnCriteria.strType
                Case SalesPackingTXN

                    'Return from Packing screen
                    If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim = String.Empty Then
                        ' Without a sales order number the So_no column is an empty literal; the
                        ' pack number is echoed back quote-escaped.
                        sb.Append("SELECT 'So_no' = '','" & EscapeQuote(TxnCriteria.strPackNo) & "' AS PackNo")
                        sb.Append(CurrencyCode)

                    Else
                        sb.Append("SELECT 'So_no' = '" & EscapeQuote(TxnCriteria.strSONO) & "','" & EscapeQuote(TxnCriteria.strPackNo) & "' AS PackNo")
                        sb.Append(CurrencyCode)
                        sb.Append(",So_no = '" & EscapeQuote(TxnCriteria.strSONO) & "'") 'Add Aug 13, 2010
                    End If

                    sb.Append(ShipToCode)
                    sb.Append(PackBy)
                    sb.Append(Remark)
                    sb.Append(attachment)
                    sb.Append(PackingRevisionRemark)

                    sb.Append(" FROM " & SalesPackingTBL)

                    sb.Append(" WHERE DOP.From_Rev_No=" & TxnCriteria.intRevTxnNo)

                Case ViewPackRevisionTXN
                    ' The extra custom columns come from customOpj, set up with the
                    ' packing-revision view key and the packing module code before
                    ' GetColStrBuilderAs returns the text appended to the select list.
                    Dim customOpj As New clsCustomInfoOp
                    customOpj.RestoreCustomLName(SalesPacking_View_PackingRevision_Custom)
                    customOpj.ReserveColStr(ModuleConfigCode.ConstSalesPacking)

                    Dim colstring As String = customOpj.GetColStrBuilderAs()
                    'From Viewing Revision screen
                    sb.Append("SELECT DOP.DO_NO AS PackNo,CurrencyCode,ShipToCode,DOP.Priority,DOP.PackBy AS PackBy, DOP.ShipToSame,DOP.DetailRemark,DOP.HasAttachment" & colstring)
                    sb.Append(" FROM " & SalesPackingTBL & " INNER JOIN " & SalesPackingRevRelTBL)
                    ' Rows join on DO_NO only and are filtered by DOR.Rev_No; the LEFT JOIN to the
                    ' debtor table keeps rows whose customer code has no debtor record.
                    sb.Append(" ON DOP.DO_NO=DOR.DO_NO")
                    sb.Append(" LEFT JOIN " & DebtorTBL)
                    sb.Append(" ON DOP.Cust_Code=Debtor.CustomerCode")
                    sb.Append(" WHERE DOR.Rev_No=" & TxnCriteria.intRevTxnNo)

            End Select

            DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(ds, SalesPackMasterTXN)

            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Builds the delivery-order detail lines for a packing revision by going through the pickings
    ''' it was packed from. It reads Pick_No and Pick_Rev_No from this revision's packing detail
    ''' rows, asks clsNewSalesPicking for the delivery-order detail of each picking, and copies
    ''' every returned row into one table shaped by
    ''' clsNewSalesDeliveryOrder.FillSalesDeliveryOrderDetailScheme. The table is renamed
    ''' SalesPackingDetailTBL and a copy returned; any other strType returns an empty DataSet.
    ''' </summary>
    Public Function GetTransactionDetailConvertIntoDeliveryOrder(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing

        Try
            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            Dim strSql As String = String.Empty

            Select Case TxnCriteria.strType
                Case ConvertIntoDeliveryOrder
                    Dim strField As String

                    strField = "DO_NO"  'Always fill back revTxnNo=-1 to get data , because 2 level fill back only
                    Dim iRevTxnNo As Integer = -1

                    Dim cmd As New SqlClient.SqlCommand
                    Dim dsPack As New DataSet
                    Dim out As New DataSet
                    Dim _TxnCriteria As clsNewSalesPicking.GetTxnCriteria
                    Dim obj As clsNewSalesPicking
                    Dim dstemp As DataSet

                    DBSetting.OpenDB()
                    cmd.Connection = DBSetting.DBConnection

                    cmd.CommandText = "SELECT Pick_No,Pick_Rev_No from " & SalesPackingDetailTBL & " WHERE DO_No = @DO_No AND Rev_No=" & TxnCriteria.intRevTxnNo
                    ' The pack number is a parameter, with Nothing mapped to an empty string so
                    ' the parameter is always supplied; the revision is placed in the SQL as a
                    ' number.
                    cmd.Parameters.AddWithValue("@DO_No", If(TxnCriteria.strPackNo, String.Empty))
                    da.SelectCommand = cmd
                    da.Fill(dsPack, "RelSchemePickingRevRelation")

                    ' The connection is closed before the loop, so each picking lookup starts on
                    ' the shared DBsetting with the connection closed.
                    DBSetting.CloseDB()

                    If dsPack Is Nothing Then Return New DataSet
                    If Not dsPack.Tables.Contains("RelSchemePickingRevRelation") Then Return New DataSet
                    ' out is ByRef and replaced with a fresh DataSet holding the delivery-order
                    ' detail columns; ImportRow copies values only for columns whose names match
                    ' that schema and keeps each row's state.
                    clsNewSalesDeliveryOrder.FillSalesDeliveryOrderDetailScheme(out)
                    For Each dr As DataRow In dsPack.Tables("RelSchemePickingRevRelation").Rows

                        If dr.RowState <> DataRowState.Deleted Then
                            _TxnCriteria = New clsNewSalesPicking.GetTxnCriteria
                            _TxnCriteria.strType = clsNewSalesPicking.PickingTXN
                            _TxnCriteria.strPickingNo = dr(Pick_No).ToString.Trim
                            ' A DBNull Pick_Rev_No makes Integer.Parse throw; the Catch then
                            ' leaves ds as the empty DataSet created at the start, so one such
                            ' reference empties the whole result.
                            _TxnCriteria.intRevTxnNo = Integer.Parse(dr(PickRevNoFld).ToString)
                            _TxnCriteria.strSONO = TxnCriteria.strSONO
                            obj = New clsNewSalesPicking(m_DBSetting)
                            ' Each picking gets its own criteria with strType PickingTXN, its
                            ' number and revision, and the caller's sales-order number, plus a new
                            ' picking object on the same DBsetting.
                            dstemp = obj.GetTransactionDetailConvertToDeliveryOrder(_TxnCriteria)

                            If Not dstemp Is Nothing AndAlso dstemp.Tables.Count > 0 AndAlso dstemp.Tables(0).Rows.Count > 0 Then
                                For Each tmpdr As DataRow In dstemp.Tables(0).Rows
                                    If tmpdr.RowState <> DataRowState.Deleted Then
                                        out.Tables(0).ImportRow(tmpdr)
                                    End If
                                Next
                            End If

                        End If
                    Next

                    If out.Tables.Count > 0 Then
                        out.Tables(0).TableName = SalesPackingDetailTBL
                    End If
                    ' Copy returns a DataSet independent of out, including the renamed table.
                    ds = out.Copy

            End Select

        Catch ex As Exception
            da.Dispose()
            sb = Nothing
        Finally
            ' Finally closes the connection on every path, including the early returns inside the
            ' Select.
            DBSetting.CloseDB()
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Reads packing revision data for converting a packing list into a shipping list, into a table
    ''' named SalesPackMasterTXN. Each row carries the pack number twice (as PackReferenceNo and
    ''' FromDoNo), the sales order and source reference columns, the constant SalesDO_Type as
    ''' FromType, and all rev columns. Sales orders with status SOStatusVoid do not join, but the
    ''' LEFT JOIN keeps the packing rows. Only ConvertIntoShippingTXN builds a query; other types
    ''' return an empty DataSet.
    ''' </summary>
    Public Function GetTransactionDetailConvertIntoShippingList(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Dim strWhere As String

        Try

            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            strWhere = String.Empty
            Select Case TxnCriteria.strType
                Case ConvertIntoShippingTXN
                    sb.Append("SELECT DOR.DO_NO AS PackReferenceNo")
                    sb.Append(",DOR.SO_No,DOR.FromTxnNo,DOR.FromRevNo")

                    sb.Append(",DOR.DO_No AS FromDoNo,'" & SalesDO_Type & "' AS FromType")

                    sb.Append(",DOR.*")


                    sb.Append(" FROM " & SalesPackingTBL & " INNER JOIN " & SalesPackingRevRelTBL)
                    sb.Append(" ON DOR.DO_NO=DOP.DO_NO")


                    sb.Append(" LEFT JOIN " & SalesOrderTBL)
                    sb.Append(" ON DOR.SO_NO = SO.SO_NO AND SO.Status <> '" & SOStatusVoid & "'")

                    sb.Append(" WHERE DOR.To_Rev_No=" & TxnCriteria.intRevTxnNo)

            End Select

            DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(ds, SalesPackMasterTXN)

            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Loads the detail lines of a revision into a table named SalesPackingDetailTXN. For
    ''' SalesPackingTXN it returns all packing columns plus the order's unit price under two alias
    ''' names, and the INNER JOIN drops packing rows whose SO_NO has no sales order. For
    ''' ViewPackRevisionTXN it returns a fixed column list, several renamed with AS, filtered by
    ''' DOR.Rev_No.
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Dim strWhere As String

        Try
            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            strWhere = String.Empty
            Select Case TxnCriteria.strType
                Case SalesPackingTXN

                    sb.Append("SELECT DOP.*, unit_price as __DOListDetailQTYUnitPriceLocal,unit_price as __DOListDetailQTYUnitPrice")
                    sb.Append(" FROM " & SalesPackingTBL)
                    sb.Append(" INNER JOIN " & SalesOrderTBL)
                    sb.Append(" ON DOP.SO_NO=SO.SO_NO")
                    sb.Append(" WHERE DOP.Rev_No=" & TxnCriteria.intRevTxnNo)

                Case ViewPackRevisionTXN

                    sb.Append("SELECT DOR.do_no as Pack_No,Item_Code,Item_Desc,Location,Batch_No,Qty,UOM,sales_uom as Sales_UOM,pur_uom as Pur_UOM,exchange_rate as Exchange_Rate")
                    sb.Append(" FROM " & SalesPackingTBL & " INNER JOIN " & SalesPackingRevRelTBL)
                    sb.Append(" ON DOP.DO_NO=DOR.DO_NO")
                    sb.Append(" LEFT JOIN " & DebtorTBL)
                    sb.Append(" ON DOP.Cust_Code=Debtor.CustomerCode")
                    sb.Append(" WHERE DOR.Rev_No=" & TxnCriteria.intRevTxnNo.ToString)
            End Select

            DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.Fill(ds, SalesPackingDetailTXN)

            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing

        Catch ex As Exception
            da.Dispose()
            DBSetting.CloseDB()

            sb = Nothing
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' First step of Save; it runs on the connection and transaction Save opened and never opens or
    ''' closes the connection itself. It assigns the packing number and revision key when they are
    ''' new, then inserts the packing row or points the existing one at this revision. Only
    ''' SqlException is caught here; other exceptions reach Save's Catch.
    ''' </summary>
    Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean
        Dim userData As Object
        Dim returnValue As Boolean = True
        Dim cmd As SqlClient.SqlCommand
        Dim sb As StringBuilder
        Dim SqlResult As Integer
        Dim numberingid As String
        Dim Extra As String

        Try
            sb = New StringBuilder
            cmd = New SqlClient.SqlCommand
            ' strTxnNo must not be Nothing. Trim would throw NullReferenceException, which escapes
            ' this Catch and is handled by Save's. The screen marks a new packing list "NEW".
            If Me.m_MasterRow.strTxnNo.Trim = String.Empty Or Me.m_MasterRow.strTxnNo = "NEW" Then

                ' The number is built as optional TxnPrefix and PrefixSeparator, then the sequence
                ' value, then SPrefix and the date part when NumberingType is set. For example,
                ' with TxnPrefix "PK", sequence "15" and date numbering, the result is "PK" &
                ' PrefixSeparator & "15" & SPrefix & today formatted with ComnDate. With a
                ' non-date NumberingType, SPrefix is still added, followed by an empty date part.
                Me.m_MasterRow.strTxnNo = GetSeqByName(dbset.DBConnection, SalesPackingTXN, m_MasterRow.intCompanyID, Nothing)

                numberingid = String.Empty
                If NumberingType.Equals(NumberingByDate) Then
                    numberingid = Today.ToString(ComnDate)
                End If

                Extra = String.Empty
                If TxnPrefix.Trim <> String.Empty Then
                    Extra = TxnPrefix & PrefixSeparator
                End If
                Extra = Extra & m_MasterRow.strTxnNo

                If NumberingType.Trim <> String.Empty Then
                    Extra = Extra & SPrefix & numberingid
                End If

                Me.m_MasterRow.strTxnNo = Extra

            End If


            ' A new revision key comes from the sequence named after the rev table; Integer.Parse
            ' throws on a non-numeric result, which is not a SqlException and so makes Save return
            ' False through its own Catch.
            If Me.m_MasterRow.intRevTxnNo = -1 Then
                Me.m_MasterRow.intRevTxnNo = Integer.Parse(GetSeqByName(dbset.DBConnection, SalesPackingRevRelTBL, m_MasterRow.intCompanyID, Nothing))
            End If

            cmd.Connection = dbset.DBConnection
            ' The logic keeps one packing row per DO_No and company. A count of 0 inserts it with
            ' From_Rev_No set to this revision; otherwise only From_Rev_No is updated, so after a
            ' save the row points to the revision just written.
            cmd.CommandText = "Select Count(*) From " & SalesPackingTBL & " Where DO_No='" & EscapeQuote(Me.m_MasterRow.strTxnNo) & "' And Company_ID=" & Me.m_MasterRow.intCompanyID
            userData = cmd.ExecuteScalar

            If CInt(userData) = 0 Then
                sb.Append("INSERT INTO " & SalesPackingTBL)
                sb.Append(" (DO_No,Company_ID,From_Rev_No)")
                sb.Append(" VALUES(")
                sb.Append("'" & EscapeQuote(Me.m_MasterRow.strTxnNo) & "'")
                sb.Append("," & Me.m_MasterRow.intCompanyID & "")
                sb.Append("," & Me.m_MasterRow.intRevTxnNo)
                sb.Append(")")
            Else
                sb.Append("UPDATE " & SalesPackingTBL)
                sb.Append(" SET From_Rev_No=" & Me.m_MasterRow.intRevTxnNo)
                sb.Append(" WHERE DO_No='" & EscapeQuote(Me.m_MasterRow.strTxnNo) & "'")
                sb.Append(" AND Company_ID=" & Me.m_MasterRow.intCompanyID)
            End If

            cmd.Connection = dbset.DBConnection
            cmd.CommandText = sb.ToString
            SqlResult = cmd.ExecuteNonQuery

            ' ExecuteNonQuery returns the affected row count for INSERT and UPDATE, so an UPDATE
            ' matching no row gives 0 and still counts as success; only -1 is treated as failure.
            If SqlResult = -1 Then
                returnValue = False
                Return False
            Else
                returnValue = True
            End If

        Catch ex As SqlException
            returnValue = False
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Second step of Save: writes the revision header from the first queued
    ''' SalesPackingRevRelTable. It needs the revision key SaveMaster has set and at least one
    ''' queued header; otherwise it returns False and Save rolls back. An existing Rev_No row is
    ''' updated with parameters; a new one is inserted after two lookups. Finally the sales rep
    ''' value is added to the sales rep list when missing.
    ''' </summary>
    Public Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean
        Dim userData As Object
        Dim returnValue As Boolean = True
        Dim cmd As SqlClient.SqlCommand
        Dim sb As StringBuilder
        Dim SqlResult As Integer
        Dim LastStatus As Object
        Dim LastTxnDate As Object

        Try
            sb = New StringBuilder
            cmd = New SqlClient.SqlCommand

            If m_MasterRow.intRevTxnNo = -1 Or m_MasterRevList.Count = 0 Then
                Return False
            End If

            Dim SalesPackingRevRelTable As New SalesPackingRevRelTable
            If m_MasterRevList.Count > 0 Then
                SalesPackingRevRelTable = CType(m_MasterRevList.Item(0), clsNewSalesPack.SalesPackingRevRelTable)
            End If

            cmd.Connection = dbset.DBConnection
            cmd.CommandText = "Select Count(*) From " & SalesPackingRevRelTBL & " Where Rev_No=" & m_MasterRow.intRevTxnNo
            userData = cmd.ExecuteScalar
            ' A count above zero means this revision was saved before, so its header is
            ' overwritten in place, keyed by @Rev_No.
            If CInt(userData) > 0 Then

                cmd.CommandText = "Update " & SalesPackingRevRelTBL & " Set " & _
                                " StatusFld=@Status" & _
                                ",ModuserFld=@ModUser" & _
                                ",ModdateFld=@ModDate" & _
                                ",MultiCustFld=@MultiCust" & _
                                ",RemarkFld=@Remark" & _
                                ",CustCodeFld = @CustCode" & _
                                ",CustNameFld = @CustName" & _
                                ",BillToFld = @BillTo" & _
                                ",ContactFld = @Contact" & _
                                ",FaxNoFld = @FaxNo" & _
                                ",TelNoFld = @TelNo" & _
                                ",CustPONoFld = @CustPONo" & _
                                ",PayTermFld = @PayTerm" & _
                                ",SalesRepFld = @SalesRep" & _
                                ",CurrencyFld = @Currency" & _
                                ",ShipToFld = @ShipTo" & _
                                ",ShipToSameFld = @ShipToSame" & _
                                ",CompanyID = @CompanyID" & _
                                ",Reservefld1=@Reservefld1" & _
                                ",Reservefld2=@Reservefld2" & _
                                ",Reservefld3=@Reservefld3" & _
                                ",Reservefld4=@Reservefld4" & _
                                ",Reservefld5=@Reservefld5" & _
                                ",Reservefld6=@Reservefld6" & _
                                ",Reservefld7=@Reservefld7" & _
                                ",Reservefld8=@Reservefld8" & _
                                ",Reservefld9=@Reservefld9" & _
                                ",Reservefld10=@Reservefld10" & _
                                ",Reservefld11=@Reservefld11" & _
                                ",Reservefld12=@Reservefld12" & _
                                ",Reservefld13=@Reservefld13" & _
                                ",Reservefld14=@Reservefld14" & _
                                ",Reservefld15=@Reservefld15" & _
                                " WHERE Rev_No=@Rev_No"

                cmd.Parameters.Add("@Rev_No", SqlDbType.Int)
                cmd.Parameters("@Rev_No").Value = m_MasterRow.intRevTxnNo
                cmd.Parameters.Add("@Revision_No", SqlDbType.NVarChar)
                cmd.Parameters("@Revision_No").Value = SalesPackingRevRelTable.strRevisionNo
                cmd.Parameters.Add("@Status", SqlDbType.NVarChar)
                cmd.Parameters("@Status").Value = SalesPackingRevRelTable.strStatus
                cmd.Parameters.Add("@ModUser", SqlDbType.NVarChar)
                cmd.Parameters("@ModUser").Value = SalesPackingRevRelTable.strModUser
                cmd.Parameters.Add("@ModDate", SqlDbType.DateTime)
                cmd.Parameters("@ModDate").Value = SalesPackingRevRelTable.dtModDate
                cmd.Parameters.Add("@MultiCust", SqlDbType.Bit)
                ' Booleans go to the bit parameter as 1 or 0.
                If SalesPackingRevRelTable.bMultipleCust Then
                    cmd.Parameters("@MultiCust").Value = 1
                Else
                    cmd.Parameters("@MultiCust").Value = 0
                End If
                cmd.Parameters.Add("@Remark", SqlDbType.NVarChar)
                cmd.Parameters("@Remark").Value = SalesPackingRevRelTable.strRemark
                cmd.Parameters.Add("@CustCode", SqlDbType.NVarChar)
                cmd.Parameters("@CustCode").Value = SalesPackingRevRelTable.strCustCode
                cmd.Parameters.Add("@CustName", SqlDbType.NVarChar)
                cmd.Parameters("@CustName").Value = SalesPackingRevRelTable.strCustName
                cmd.Parameters.Add("@BillTo", SqlDbType.NVarChar)
                cmd.Parameters("@BillTo").Value = SalesPackingRevRelTable.strBillTo
                cmd.Parameters.Add("@Contact", SqlDbType.NVarChar)
                cmd.Parameters("@Contact").Value = SalesPackingRevRelTable.strContact
                cmd.Parameters.Add("@FaxNo", SqlDbType.NVarChar)
                cmd.Parameters("@FaxNo").Value = SalesPackingRevRelTable.strFaxNo
                cmd.Parameters.Add("@TelNo", SqlDbType.NVarChar)
                cmd.Parameters("@TelNo").Value = SalesPackingRevRelTable.strTelNo
                cmd.Parameters.Add("@CustPONo", SqlDbType.NVarChar)
                cmd.Parameters("@CustPONo").Value = SalesPackingRevRelTable.strCustPoNo
                cmd.Parameters.Add("@PayTerm", SqlDbType.NVarChar)
                cmd.Parameters("@PayTerm").Value = SalesPackingRevRelTable.strPayTerm
                cmd.Parameters.Add("@SalesRep", SqlDbType.NVarChar)
                cmd.Parameters("@SalesRep").Value = SalesPackingRevRelTable.strSalesRep
                cmd.Parameters.Add("@Currency", SqlDbType.NVarChar)
                cmd.Parameters("@Currency").Value = SalesPackingRevRelTable.strCurrency
                cmd.Parameters.Add("@ShipTo", SqlDbType.NVarChar)
                cmd.Parameters("@ShipTo").Value = SalesPackingRevRelTable.strShipTo
                cmd.Parameters.Add("@Priority", SqlDbType.NVarChar)
                cmd.Parameters("@Priority").Value = SalesPackingRevRelTable.Priority
                cmd.Parameters.Add("@PackBy", SqlDbType.NVarChar)
                cmd.Parameters("@PackBy").Value = SalesPackingRevRelTable.PackBy
                cmd.Parameters.Add("@ShipToSame", SqlDbType.Bit)
                cmd.Parameters("@ShipToSame").Value = SalesPackingRevRelTable.bShipToSame
                cmd.Parameters.Add("@CompanyID", SqlDbType.Int)
                cmd.Parameters("@CompanyID").Value = SalesPackingRevRelTable.intCompanyID
                cmd.Parameters.Add("@Reservefld1", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld1").Value = SalesPackingRevRelTable.strReserveCol1
                cmd.Parameters.Add("@Reservefld2", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld2").Value = SalesPackingRevRelTable.strReserveCol2
                cmd.Parameters.Add("@Reservefld3", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld3").Value = SalesPackingRevRelTable.strReserveCol3
                cmd.Parameters.Add("@Reservefld4", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld4").Value = SalesPackingRevRelTable.strReserveCol4
                cmd.Parameters.Add("@Reservefld5", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld5").Value = SalesPackingRevRelTable.strReserveCol5
                cmd.Parameters.Add("@Reservefld6", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld6").Value = SalesPackingRevRelTable.strReserveCol6
                cmd.Parameters.Add("@Reservefld7", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld7").Value = SalesPackingRevRelTable.strReserveCol7
                cmd.Parameters.Add("@Reservefld8", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld8").Value = SalesPackingRevRelTable.strReserveCol8

                ' InitializeDefaultDate marks an unset date, which is stored as NULL instead of
                ' the placeholder value; the same rule applies to reserve column 10.
                If SalesPackingRevRelTable.dtReserveCol9 = CDate(InitializeDefaultDate) Then
                    cmd.Parameters.Add("@Reservefld9", SqlDbType.DateTime)
                    cmd.Parameters("@Reservefld9").Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@Reservefld9", SqlDbType.DateTime)
                    cmd.Parameters("@Reservefld9").Value = SalesPackingRevRelTable.dtReserveCol9
                End If

                If SalesPackingRevRelTable.dtReserveCol10 = CDate(InitializeDefaultDate) Then
                    cmd.Parameters.Add("@Reservefld10", SqlDbType.DateTime)
                    cmd.Parameters("@Reservefld10").Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@Reservefld10", SqlDbType.DateTime)
                    cmd.Parameters("@Reservefld10").Value = SalesPackingRevRelTable.dtReserveCol10
                End If

                cmd.Parameters.Add("@Reservefld11", SqlDbType.Float)
                cmd.Parameters("@Reservefld11").Value = SalesPackingRevRelTable.dblReservecol11
                cmd.Parameters.Add("@Reservefld12", SqlDbType.Float)
                cmd.Parameters("@Reservefld12").Value = SalesPackingRevRelTable.dblReservecol12
                cmd.Parameters.Add("@Reservefld13", SqlDbType.Float)
                cmd.Parameters("@Reservefld13").Value = SalesPackingRevRelTable.dblReservecol13
                cmd.Parameters.Add("@Reservefld14", SqlDbType.Float)
                cmd.Parameters("@Reservefld14").Value = SalesPackingRevRelTable.dblReservecol14
                cmd.Parameters.Add("@Reservefld15", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld15").Value = SalesPackingRevRelTable.strReserveCol15

                SqlResult = cmd.ExecuteNonQuery

                If SqlResult = -1 Then
                    returnValue = False
                End If

            Else

                ' Insert of a new revision: the column list and the VALUES list are matched by
                ' position, so they must stay in the same order; the parameters are added only
                ' after the two checks below pass.
                sb.Append("INSERT INTO " & SalesPackingRevRelTBL)
                sb.Append(" (Rev_No,DO_No,Revision_No,CompanyID,StatusFld")
                sb.Append(",Txn_Date,TxnCreator,ModUserFld,ModDateFld")
                sb.Append(",MultiCustFld,BillToFld,ContactFld,FaxNoFld,TelNoFld")
                sb.Append(",CustPOFld,PayTermFld,SalesRepFld,CurrencyFld,ShipToFld")
                sb.Append(",CustCodeFld,CustNameFld,ShipToSameFld")
                sb.Append(",Reservefld1")
                sb.Append(",Reservefld2")
                sb.Append(",Reservefld3")
                sb.Append(",Reservefld4")
                sb.Append(",Reservefld5")
                sb.Append(",Reservefld6")
                sb.Append(",Reservefld7")
                sb.Append(",Reservefld8")
                sb.Append(",Reservefld9")
                sb.Append(",Reservefld10")
                sb.Append(",Reservefld11")
                sb.Append(",Reservefld12")
                sb.Append(",Reservefld13")
                sb.Append(",Reservefld14")
                sb.Append(",Reservefld15,RemarkFld)")
                sb.Append(" VALUES(")
                sb.Append("@Rev_No,@Do_No,@Revision_No,@CompanyID,@Status,@Txn_Date,@TxnCreator")
                sb.Append(",@ModUser,@ModDate,@MultiCust,@BillTo,@Contact,@FaxNo,@TelNo")
                sb.Append(",@CustPoNo,@PayTerm,@SalesRep,@Currency,@ShipTo,@CustCode,@CustName")
                sb.Append(",@ShipToSame ")
                sb.Append(",@Reservefld1")
                sb.Append(",@Reservefld2")
                sb.Append(",@Reservefld3")
                sb.Append(",@Reservefld4")
                sb.Append(",@Reservefld5")
                sb.Append(",@Reservefld6")
                sb.Append(",@Reservefld7")
                sb.Append(",@Reservefld8")
                sb.Append(",@Reservefld9")
                sb.Append(",@Reservefld10")
                sb.Append(",@Reservefld11")
                sb.Append(",@Reservefld12")
                sb.Append(",@Reservefld13")
                sb.Append(",@Reservefld14")
                sb.Append(",@Reservefld15,@Remark")
                sb.Append(")")

                cmd.Connection = dbset.DBConnection
                ' Looks up the most recent other revision of this DO_No, the highest Rev_No apart
                ' from the one being saved. ExecuteScalar returns the first column of that row,
                ' and a DBNull there stops the save with False. With no earlier revision the
                ' result is Nothing, which passes this check, and CInt turns it into 0 for
                ' @FromRev_No.
                cmd.CommandText = "SELECT DOR.* from " & SalesPackingRevRelTBL + " DOR left join " & SalesPackingTBL + " DOP on DOP.DO_No=DOR.Do_No" + " WHERE DOP.DO_No='" + EscapeQuote(Me.m_MasterRow.strTxnNo) + "' and Dor.rev_no=(select max(rev_no) from " + SalesPackingRevRelTBL + " where DO_No=DOP.DO_No and Rev_No<>" & Me.m_MasterRow.intRevTxnNo & ")"
                LastTxnDate = cmd.ExecuteScalar

                If Convert.IsDBNull(LastTxnDate) Then
                    Return False
                End If

                cmd.Connection = dbset.DBConnection
                ' Checks the requested status against statuses already stored on revision rows,
                ' excluding the void status; a DBNull result returns False before anything is
                ' inserted.
                cmd.CommandText = "Select Distinct StatusFld From " & SalesPackingRevRelTBL + " Where StatusFld = '" + EscapeQuote(SalesPackingRevRelTable.strStatus) + "' And StatusFld<>'" + SOStatusVoid + "'"
                LastStatus = cmd.ExecuteScalar

                If Convert.IsDBNull(LastStatus) Then
                    Return False
                End If

                ' The command has no parameters yet on this path, so each name is added once;
                ' @SalesRep and @CompanyID added here are reused by the sales rep block below.
                cmd.CommandText = sb.ToString
                cmd.Parameters.Add("@Rev_No", SqlDbType.Int)
                cmd.Parameters("@Rev_No").Value = Me.m_MasterRow.intRevTxnNo
                cmd.Parameters.Add("@Do_No", SqlDbType.NVarChar)
                cmd.Parameters("@Do_No").Value = Me.m_MasterRow.strTxnNo
                cmd.Parameters.Add("@FromRev_No", SqlDbType.Int)
                cmd.Parameters("@FromRev_No").Value = CInt(LastTxnDate)
                cmd.Parameters.Add("@Revision_No", SqlDbType.NVarChar)
                cmd.Parameters("@Revision_No").Value = SalesPackingRevRelTable.strRevisionNo
                cmd.Parameters.Add("@Status", SqlDbType.NVarChar)
                cmd.Parameters("@Status").Value = SalesPackingRevRelTable.strStatus
                cmd.Parameters.Add("@Txn_Date", SqlDbType.DateTime)
                cmd.Parameters("@Txn_Date").Value = SalesPackingRevRelTable.dtTxnDate
                cmd.Parameters.Add("@TxnCreator", SqlDbType.NVarChar)
                cmd.Parameters("@TxnCreator").Value = SalesPackingRevRelTable.strCreator
                cmd.Parameters.Add("@ModUser", SqlDbType.NVarChar)
                cmd.Parameters("@ModUser").Value = SalesPackingRevRelTable.strModUser
                cmd.Parameters.Add("@ModDate", SqlDbType.DateTime)
                cmd.Parameters("@ModDate").Value = SalesPackingRevRelTable.dtModDate
                cmd.Parameters.Add("@MultiCust", SqlDbType.Bit)
                If SalesPackingRevRelTable.bMultipleCust Then
                    cmd.Parameters("@MultiCust").Value = 1
                Else
                    cmd.Parameters("@MultiCust").Value = 0
                End If
                cmd.Parameters.Add("@CustCode", SqlDbType.NVarChar)
                cmd.Parameters("@CustCode").Value = SalesPackingRevRelTable.strCustCode
                cmd.Parameters.Add("@CustName", SqlDbType.NVarChar)
                cmd.Parameters("@CustName").Value = SalesPackingRevRelTable.strCustName
                cmd.Parameters.Add("@BillTo", SqlDbType.NVarChar)
                cmd.Parameters("@BillTo").Value = SalesPackingRevRelTable.strBillTo
                cmd.Parameters.Add("@Contact", SqlDbType.NVarChar)
                cmd.Parameters("@Contact").Value = SalesPackingRevRelTable.strContact
                cmd.Parameters.Add("@FaxNo", SqlDbType.NVarChar)
                cmd.Parameters("@FaxNo").Value = SalesPackingRevRelTable.strFaxNo
                cmd.Parameters.Add("@TelNo", SqlDbType.NVarChar)
                cmd.Parameters("@TelNo").Value = SalesPackingRevRelTable.strTelNo
                cmd.Parameters.Add("@CustPONo", SqlDbType.NVarChar)
                cmd.Parameters("@CustPONo").Value = SalesPackingRevRelTable.strCustPoNo
                cmd.Parameters.Add("@PayTerm", SqlDbType.NVarChar)
                cmd.Parameters("@PayTerm").Value = SalesPackingRevRelTable.strPayTerm
                cmd.Parameters.Add("@SalesRep", SqlDbType.NVarChar)
                cmd.Parameters("@SalesRep").Value = SalesPackingRevRelTable.strSalesRep
                cmd.Parameters.Add("@Currency", SqlDbType.NVarChar)
                cmd.Parameters("@Currency").Value = SalesPackingRevRelTable.strCurrency
                cmd.Parameters.Add("@ShipTo", SqlDbType.NVarChar)
                cmd.Parameters("@ShipTo").Value = SalesPackingRevRelTable.strShipTo
                cmd.Parameters.Add("@Priority", SqlDbType.NVarChar)
                cmd.Parameters("@Priority").Value = SalesPackingRevRelTable.Priority
                cmd.Parameters.Add("@PackBy", SqlDbType.NVarChar)
                cmd.Parameters("@PackBy").Value = SalesPackingRevRelTable.PackBy
                cmd.Parameters.Add("@ShipToSame", SqlDbType.Bit)
                cmd.Parameters("@ShipToSame").Value = SalesPackingRevRelTable.bShipToSame
                cmd.Parameters.Add("@CompanyID", SqlDbType.Int)
                cmd.Parameters("@CompanyID").Value = SalesPackingRevRelTable.intCompanyID
                cmd.Parameters.Add("@Reservefld1", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld1").Value = SalesPackingRevRelTable.strReserveCol1
                cmd.Parameters.Add("@Reservefld2", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld2").Value = SalesPackingRevRelTable.strReserveCol2
                cmd.Parameters.Add("@Reservefld3", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld3").Value = SalesPackingRevRelTable.strReserveCol3
                cmd.Parameters.Add("@Reservefld4", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld4").Value = SalesPackingRevRelTable.strReserveCol4
                cmd.Parameters.Add("@Reservefld5", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld5").Value = SalesPackingRevRelTable.strReserveCol5
                cmd.Parameters.Add("@Reservefld6", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld6").Value = SalesPackingRevRelTable.strReserveCol6
                cmd.Parameters.Add("@Reservefld7", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld7").Value = SalesPackingRevRelTable.strReserveCol7
                cmd.Parameters.Add("@Reservefld8", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld8").Value = SalesPackingRevRelTable.strReserveCol8

                If SalesPackingRevRelTable.dtReserveCol9 = CDate(InitializeDefaultDate) Then
                    cmd.Parameters.Add("@Reservefld9", SqlDbType.DateTime)
                    cmd.Parameters("@Reservefld9").Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@Reservefld9", SqlDbType.DateTime)
                    cmd.Parameters("@Reservefld9").Value = SalesPackingRevRelTable.dtReserveCol9
                End If

                If SalesPackingRevRelTable.dtReserveCol10 = CDate(InitializeDefaultDate) Then
                    cmd.Parameters.Add("@Reservefld10", SqlDbType.DateTime)
                    cmd.Parameters("@Reservefld10").Value = System.DBNull.Value
                Else
                    cmd.Parameters.Add("@Reservefld10", SqlDbType.DateTime)
                    cmd.Parameters("@Reservefld10").Value = SalesPackingRevRelTable.dtReserveCol10
                End If

                cmd.Parameters.Add("@Reservefld11", SqlDbType.Float)
                cmd.Parameters("@Reservefld11").Value = SalesPackingRevRelTable.dblReservecol11
                cmd.Parameters.Add("@Reservefld12", SqlDbType.Float)
                cmd.Parameters("@Reservefld12").Value = SalesPackingRevRelTable.dblReservecol12
                cmd.Parameters.Add("@Reservefld13", SqlDbType.Float)
                cmd.Parameters("@Reservefld13").Value = SalesPackingRevRelTable.dblReservecol13
                cmd.Parameters.Add("@Reservefld14", SqlDbType.Float)
                cmd.Parameters("@Reservefld14").Value = SalesPackingRevRelTable.dblReservecol14
                cmd.Parameters.Add("@Reservefld15", SqlDbType.NVarChar)
                cmd.Parameters("@Reservefld15").Value = SalesPackingRevRelTable.strReserveCol15
                cmd.Parameters.Add("@Remark", SqlDbType.NVarChar)
                cmd.Parameters("@Remark").Value = SalesPackingRevRelTable.strRemark

                SqlResult = cmd.ExecuteNonQuery
                If SqlResult = -1 Then
                    returnValue = False
                End If

            End If
            '---Add sales Rep---
            If SalesPackingRevRelTable.strSalesRep.ToString.Trim <> String.Empty Then
                ' Reuses the @SalesRep and @CompanyID parameters that both the update and the
                ' insert branch added, so both branches must keep adding them; the value is
                ' inserted into the company's sales rep list only when the count is 0.
                cmd.CommandText = "Select Count(*) From " & clsCommon.SaleRepTBL _
                                & " Where Val=@SalesRep" _
                                & " AND Company_ID = @CompanyID"
                cmd.Parameters("@SalesRep").Value = SalesPackingRevRelTable.strSalesRep
                cmd.Parameters("@CompanyID").Value = SalesPackingRevRelTable.intCompanyID
                userData = cmd.ExecuteScalar

                If CInt(userData) = 0 Then
                    cmd.CommandText = "Insert Into " & clsCommon.SaleRepTBL _
                                    & " (Val, Company_ID) VALUES (@SalesRep, @CompanyID)"
                    cmd.Parameters("@SalesRep").Value = SalesPackingRevRelTable.strSalesRep
                    cmd.Parameters("@CompanyID").Value = SalesPackingRevRelTable.intCompanyID
                    SqlResult = cmd.ExecuteNonQuery

                    If SqlResult = -1 Then
                        returnValue = False
                    End If
                End If

            End If
            '----End add------

        Catch ex As SqlException
            ' The SQL error is shown to the user, and False makes Save roll back the whole
            ' transaction.
            returnValue = False
            MsgBox(ex.Message)
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Third step of Save: replaces all detail rows of the revision. Existing rows are deleted and
    ''' the queued lines inserted one by one, reusing one command whose parameters are created once
    ''' and given new values per line. Because this runs inside Save's transaction, a failure on any
    ''' line rolls back the delete too. A SqlException shows its message and returns False.
    ''' </summary>
    Public Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean
        Dim returnValue As Boolean = True
        Dim cmd As SqlClient.SqlCommand
        Dim sb As StringBuilder
        Dim SqlResult As Integer

        Try
            sb = New StringBuilder
            cmd = New SqlClient.SqlCommand

            ' Nothing is written for an unassigned revision or an empty line list; returning False
            ' here makes Save roll back, so a packing list is not saved without lines.
            If m_MasterRow.intRevTxnNo = -1 Or m_RevDetailList.Count = 0 Then
                Return False
            End If

            If m_RevDetailList.Count = 0 Then
                Return False
            End If

            cmd.Connection = dbset.DBConnection
            'We are force to delete old record and insert new rec for keeping orders are still same.
            cmd.CommandText = "Delete From " & SalesPackingDetailTBL & " Where Rev_No=" & m_MasterRow.intRevTxnNo
            ' The delete runs inside Save's transaction, so a later failure restores the old lines
            ' on rollback.
            cmd.ExecuteNonQuery()

            cmd.Parameters.Add("@Rev_No", SqlDbType.Int)
            cmd.Parameters.Add("@ID", SqlDbType.Int)
            ' The reference-number parameter starts empty and the reference-type parameter starts
            ' as DBNull; the type is set only when a DOId lookup below returns a value.
            cmd.Parameters.Add(PackRefNoFld, SqlDbType.NVarChar).Value = String.Empty
            cmd.Parameters.Add(PackRef_Type, SqlDbType.Int).Value = System.DBNull.Value
            cmd.Parameters.Add("@Item_Code", SqlDbType.NVarChar).Value = String.Empty
            cmd.Parameters.Add("@UOM", SqlDbType.NVarChar)
            cmd.Parameters.Add("@MoreDesc", SqlDbType.NText).Value = System.DBNull.Value
            cmd.Parameters.Add("@Qty", SqlDbType.Float)
            cmd.Parameters.Add("@TxnType", SqlDbType.NVarChar)
            cmd.Parameters.Add("@Reservefld1", SqlDbType.Float)
            cmd.Parameters.Add("@Reservefld2", SqlDbType.Float)
            cmd.Parameters.Add("@Reservefld3", SqlDbType.NVarChar)
            cmd.Parameters.Add("@Reservefld4", SqlDbType.NVarChar)
            cmd.Parameters.Add("@Reservefld5", SqlDbType.NVarChar)
            cmd.Parameters.Add("@Company_ID", SqlDbType.Int)
            cmd.Parameters.Add("@PackNo", SqlDbType.NVarChar)
            cmd.Parameters.Add("@Dimension", SqlDbType.NVarChar)
            cmd.Parameters.Add("@Weight", SqlDbType.NVarChar)

            Dim Piddoc As Object

            For Each Row As SalesPackRevRelDetailTable In m_RevDetailList

                ' For a picking or delivery-order source, the DOId of a packing detail row with
                ' that source number is looked up on the same connection, so the query sees this
                ' transaction's earlier writes, including the delete above.
                If Row.strTxnType = SalesPickingTXN Then

                    Piddoc = ExecuteScalar(m_DBSetting, "Select DOId from " & SalesPackingDetailTBL & " WHERE Pick_No = '" & EscapeQuote(Row.strTxnNo) & "' AND Pick_Rev_No = '" & Row.intCompanyID & "'")

                    If Not Convert.IsDBNull(Piddoc) Then

                        cmd.Parameters(PackRef_Type).Value = CInt(Piddoc)

                    End If

                ElseIf Row.strTxnType = SalesDO_Type Then

                    Piddoc = ExecuteScalar(m_DBSetting, "Select DOId from " & SalesPackingDetailTBL & " WHERE DO_No = '" & EscapeQuote(Row.strTxnNo) & "' AND Rev_No = '" & Row.intCompanyID & "'")

                    If Not Convert.IsDBNull(Piddoc) Then

                        cmd.Parameters(PackRef_Type).Value = CInt(Piddoc)

                    End If

                End If

                ' Column names come from the field constants and the VALUES list mirrors them in
                ' order; changing one list without the other misaligns the insert.
                cmd.CommandText = "Insert INTO " & SalesPackingDetailTBL _
                                & "(" & PackListDetailId & ",rev_no," & PackRefNoFld & "," & PackRef_Type _
                                & ",item_code," & PackUOMFld & "," & PackMoreDescFld & "," & PackQtyFld _
                                & "," & Reserve1FLD _
                                & "," & Reserve2FLD _
                                & "," & Reserve3FLD _
                                & "," & Reserve4FLD _
                                & "," & Reserve5FLD _
                                & "," & CompanyIDFld _
                                & ",packno,dimension,weight" _
                                & ")" _
                                & " VALUES(" _
                                & "@ID,@Rev_No" _
                                & ",@" & PackRefNoFld _
                                & ",@" & PackRef_Type _
                                & ",@Item_Code,@UOM,@MoreDesc,@Qty" _
                                & ",@Reservefld1" _
                                & ",@Reservefld2" _
                                & ",@Reservefld3" _
                                & ",@Reservefld4" _
                                & ",@Reservefld5" _
                                & ",@Company_ID" _
                                & ",@PackNo,@Dimension,@Weight" _
                                & ")"

                ' The caller-supplied intIdx becomes the detail id of each line; the revision and
                ' company come from the master row for every line.
                cmd.Parameters("@ID").Value = Row.intIdx
                cmd.Parameters("@Rev_No").Value = m_MasterRow.intRevTxnNo
                cmd.Parameters("@Item_Code").Value = Row.strItemCode
                cmd.Parameters("@Qty").Value = Row.dlbQty
                cmd.Parameters("@UOM").Value = Row.strUOM
                cmd.Parameters(PackRefNoFld).Value = Row.strTxnNo

                cmd.Parameters("@TxnType").Value = Row.strTxnType

                cmd.Parameters("@Reservefld1").Value = Row.dblReserveCol1
                cmd.Parameters("@Reservefld2").Value = Row.dblReserveCol2
                cmd.Parameters("@Reservefld3").Value = Row.strReserveCol3
                cmd.Parameters("@Reservefld4").Value = Row.strReserveCol4
                cmd.Parameters("@Reservefld5").Value = Row.strReserveCol5
                cmd.Parameters("@Company_ID").Value = m_MasterRow.intCompanyID

                cmd.Parameters("@PackNo").Value = Row.strPackageNo
                cmd.Parameters("@Dimension").Value = Row.strDimension
                cmd.Parameters("@Weight").Value = Row.strWeight
                cmd.Parameters("@MoreDesc").Value = Row.MoreDesc

                SqlResult = cmd.ExecuteNonQuery

                ' The first insert reporting -1 stops the loop and returns False, leaving later
                ' lines unwritten until Save rolls back.
                If SqlResult = -1 Then
                    returnValue = False
                    Return returnValue
                End If

            Next

        Catch ex As SqlException
            returnValue = False
            MsgBox(ex.Message)
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Last step of Save: records which source document this packing list was converted from. A
    ''' relation row is written only when the link is not yet saved, the source revision is not -1
    ''' and the source number is not a single space; otherwise nothing happens and True is returned.
    ''' After the insert the link is marked converted and given this list's number and revision, so
    ''' a second Save does not insert it twice.
    ''' </summary>
    Public Function SaveSalesRelations(ByVal dbset As DBsetting) As Boolean
        Dim returnValue As Boolean = True
        Dim sqlResult As Integer

        Try

            Dim cmd As New SqlClient.SqlCommand
            'Save sales relations
            If Not m_ConvertToInfo.AlreadyConvert AndAlso m_ConvertToInfo.FromRevNo <> -1 AndAlso Not (m_ConvertToInfo.FromTxnNo = " ") Then
                'Save Relation
                cmd.CommandText = "Insert into " & SalesRelationsTBL _
                                & "(SO_No, FromTxnNo, FromRevNo, FromType, ToTxnNo, ToRevNo, ToType, CreatorID, CompanyID)" _
                                & " values (@SO_No, @FromTxnNo, @FromRevNo, @FromType, @ToTxnNo, @ToRevNo, @ToType, @CreatorID, @CompanyID)"

                cmd.Connection = dbset.DBConnection
                cmd.Parameters.Clear()

                cmd.Parameters.Add("@SO_No", SqlDbType.NVarChar).Value = m_ConvertToInfo.StrSONO
                cmd.Parameters.Add("@FromTxnNo", SqlDbType.NVarChar).Value = m_ConvertToInfo.FromTxnNo
                cmd.Parameters.Add("@FromRevNo", SqlDbType.Int).Value = m_ConvertToInfo.FromRevNo
                cmd.Parameters.Add("@FromType", SqlDbType.NVarChar).Value = m_ConvertToInfo.FromType
                cmd.Parameters.Add("@ToTxnNo", SqlDbType.NVarChar).Value = Me.m_MasterRow.strTxnNo
                cmd.Parameters.Add("@ToRevNo", SqlDbType.Int).Value = Me.m_MasterRow.intRevTxnNo
                cmd.Parameters.Add("@ToType", SqlDbType.NVarChar).Value = m_ConvertToInfo.ToType
                ' The creator is the current user; the target number and revision come from the
                ' master row, which SaveMaster has already filled.
                cmd.Parameters.Add("@CreatorID", SqlDbType.NVarChar).Value = CurrentUser.UserID
                cmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = Me.m_MasterRow.intCompanyID

                sqlResult = cmd.ExecuteNonQuery

                If sqlResult = -1 Then
                    returnValue = False
                    Return returnValue
                End If

                m_ConvertToInfo.AlreadyConvert = True
                m_ConvertToInfo.ToType = FromConvertToInfo.ToType
                m_ConvertToInfo.ToTxnNo = Me.m_MasterRow.strTxnNo
                m_ConvertToInfo.ToRevNo = Me.m_MasterRow.intRevTxnNo
                returnValue = True
            End If

        Catch ex As SqlException
            returnValue = False
            MsgBox(ex.Message)
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Runs one scalar query on the already open connection of dbset, without opening or closing
    ''' it, so it joins any transaction running there. A SqlException shows a message box and
    ''' returns Nothing; the callers here test only for DBNull.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object
        Dim returnValue As Object = Nothing
        Dim cmd As SqlClient.SqlCommand

        Try

            cmd = New SqlClient.SqlCommand
            cmd.Connection = dbset.DBConnection
            cmd.CommandText = sqlstring
            returnValue = cmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Fourth step of Save. With no attachment table or no rows it returns True. Each row marked
    ''' RowState_Delete is soft-deleted: its database row is stamped with this revision, the current
    ''' user, the server time and flag 'D', and the DataRow's revision column is then set to this
    ''' revision.
    ''' </summary>
    Public Function SaveAttachment(ByVal dbset As DBsetting) As Boolean
        Dim returnValue As Boolean = True
        Dim sqlResult As Integer

        Try

            If m_AttachmentTable Is Nothing OrElse m_AttachmentTable.Rows.Count = 0 Then
                Return True
            End If

            Dim cmd As New SqlClient.SqlCommand

            'Delete files
            For Each dr As DataRow In m_AttachmentTable.Rows
                ' Rows already removed from the DataTable are skipped, since reading their current
                ' values would throw.
                If dr.RowState <> DataRowState.Deleted Then
                    If dr(AttachRowStateFld).ToString.Equals(RowState_Delete) Then
                        cmd.Connection = dbset.DBConnection
                        cmd.CommandText = "UPDATE " & SalesPackAttachTBL _
                                        & " SET PackRevTxnNo=@PackRevTxnNo, DeletedBy=@UserID, DeletedTime=getdate(), AttachFlag='D'" _
                                        & " WHERE AttachID=@AttachID"

                        cmd.Parameters.Clear()
                        cmd.Parameters.Add("@AttachID", SqlDbType.BigInt).Value = CLng(dr(AttachIDFld).ToString)
                        cmd.Parameters.Add("@PackRevTxnNo", SqlDbType.Int).Value = Me.MasterRow.intRevTxnNo
                        cmd.Parameters.Add("@UserID", SqlDbType.NVarChar).Value = CurrentUser.UserID
                        cmd.Parameters.Add("@DeletedTime", SqlDbType.NVarChar).Value = dr(DeletedTimeFld).ToString
                        cmd.Parameters.Add("@AttachFileName", SqlDbType.NVarChar).Value = dr(AttachFilenameFld).ToString

                        sqlResult = cmd.ExecuteNonQuery
                        ' On -1 the function exits with False, which makes Save roll back.
                        If sqlResult = -1 Then
                            returnValue = False
                            Exit Function
                        End If

                        'Reset delete field
                        dr(PackRevNoFld) = Me.MasterRow.intRevTxnNo
                    End If
                End If
            Next

        Catch ex As SqlException
            returnValue = False
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Deletes one attachment row for good by its ID, outside any transaction, opening and closing
    ''' the shared connection itself; a SqlException shows its message and returns False.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean
        Dim returnValue As Boolean = True
        Dim sqlResult As Integer

        Try

            Dim cmd As New SqlClient.SqlCommand
            'Delete files
            cmd.CommandText = "Delete " & SalesPackAttachTBL _
                & " WHERE AttachID=" & _AttachInfo.intAttachID

            m_DBSetting.OpenDB()
            cmd.Connection = m_DBSetting.DBConnection

            sqlResult = cmd.ExecuteNonQuery
            If sqlResult = -1 Then
                returnValue = False
            End If

        Catch ex As SqlException
            MsgBox(ex.Message)
            returnValue = False
        Finally
            m_DBSetting.CloseDB()
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Saves the whole packing list. The transaction is started with plain BEGIN TRAN text on the
    ''' open connection, so every helper using the same connection works inside it. The five steps
    ''' run in a fixed order because SaveMaster fills the number and revision the rest write; the
    ''' first step returning False triggers ROLLBACK TRAN and False. An exception returns False, and
    ''' Finally closes the connection.
    ''' </summary>
    Public Function Save() As Boolean
        Dim SaveOK As Boolean = True
        Dim cmd As SqlClient.SqlCommand
        Dim sqlstr As New StringBuilder

        ' Checked before the connection is opened, so no transaction is started for an unset
        ' master row.
        If Me.m_MasterRow.intCompanyID = 0 Then
            Return False
        End If

        cmd = New SqlClient.SqlCommand

        Try

            m_DBSetting.OpenDB()
            cmd.Connection = m_DBSetting.DBConnection
            cmd.CommandText = "BEGIN TRAN"
            cmd.ExecuteNonQuery()

            ' SaveMaster must run first: it fills m_MasterRow.strTxnNo and intRevTxnNo, which
            ' every later step reads.
            If SaveMaster(m_DBSetting) = False Then
                cmd.CommandText = "ROLLBACK TRAN"
                cmd.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                Return False
            End If

            If SaveMasterRev(m_DBSetting) = False Then
                cmd.CommandText = "ROLLBACK TRAN"
                cmd.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                Return False
            End If

            If SaveRevRelDetail(m_DBSetting) = False Then
                cmd.CommandText = "ROLLBACK TRAN"
                cmd.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                Return False
            End If

            If SaveAttachment(m_DBSetting) = False Then
                cmd.CommandText = "ROLLBACK TRAN"
                cmd.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                Return False
            End If

            If SaveSalesRelations(m_DBSetting) = False Then
                cmd.CommandText = "ROLLBACK TRAN"
                cmd.ExecuteNonQuery()
                m_DBSetting.CloseDB()
                Return False
            End If

            cmd.CommandText = "COMMIT TRAN"
            cmd.ExecuteNonQuery()
            m_DBSetting.CloseDB()

            Return True

        Catch ex As Exception
            Return False
        Finally
            m_DBSetting.CloseDB()
        End Try

    End Function

    ''' <summary>
    ''' Voids a packing revision. For SalesPackingTXN the revision's status becomes SOStatusVoid
    ''' with the void date set by the server; any other type leaves the SQL text empty, execution
    ''' throws, and the method returns False. The second update stamps DeletedBy with the SQL login
    ''' name and the time on every live packing row whose From_Rev_No points to any void revision,
    ''' which is what makes IsSalesPackingStillOpen return False afterwards.
    ''' </summary>
    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim sb As StringBuilder = Nothing
        Dim returnValue As Integer
        VoidTxn = False

        Try

            cmd = New SqlClient.SqlCommand
            sb = New StringBuilder

            Select Case _voidInfo.strType
                Case SalesPackingTXN
                    'treated as Sales Order Void,so change status to void also.
                    sb.Append("UPDATE " & SalesPackingRevRelTBL)
                    sb.Append(" SET StatusFld='" & SOStatusVoid & "'")
                    sb.Append(",VoidDateFld=getdate()")

                    sb.Append(" WHERE Rev_No =" & _voidInfo.intRevTxnNo)
            End Select

            m_DBSetting.OpenDB()
            cmd.Connection = m_DBSetting.DBConnection
            cmd.CommandText = sb.ToString
            returnValue = cmd.ExecuteNonQuery

            If returnValue = -1 Then
                cmd.CommandText = "Select 1"
                cmd.ExecuteNonQuery()
            End If
            cmd.CommandText = "Update  " & SalesPackingTBL & " set deletedby = SUSER_SNAME(), DeletedTime = getDate() WHERE DeletedBy IS NULL AND From_Rev_No IN (SELECT Rev_No FROM " & SalesPackingRevRelTBL & " WHERE StatusFld='" & SOStatusVoid & "')"
            cmd.ExecuteNonQuery()

            VoidTxn = True
        Catch ex As Exception
            cmd.Dispose()
            sb = Nothing
        Finally
            m_DBSetting.CloseDB()
        End Try

    End Function

    ''' <summary>
    ''' First step of ConfirmTxn: sets the revision's status to SalesOrderConfirm. It uses the
    ''' connection ConfirmTxn has opened, and its transaction, without opening or closing it. A
    ''' SqlException shows its message and returns False.
    ''' </summary>
    Public Function UpdatePackListTxnTable(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        Dim returnValue As Boolean = True

        Try
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = m_DBSetting.DBConnection
            Dim strSql As New System.Text.StringBuilder
            Dim result As Integer

            strSql.Append("UPDATE " & SalesPackingRevRelTBL)

            strSql.Append(" SET StatusFld='" & SalesOrderConfirm & "'")
            strSql.Append(" WHERE Rev_No=" & _ConfirmInfo.intRevTxnNo)

            cmd.CommandText = strSql.ToString
            result = cmd.ExecuteNonQuery

            If result = -1 Then
                returnValue = False
            End If

        Catch ex As SqlException
            MsgBox(ex.Message)
            returnValue = False
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Second step of ConfirmTxn, on the same open connection and transaction. It writes a value
    ''' into SO_No of this company's packing rows whose From_Rev_No is the confirmed revision, then
    ''' marks the related sales orders as Packing_FullPacked. Returning inside Using still disposes
    ''' the command.
    ''' </summary>
    Public Function UpdateToSalesToPackingTable(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        Dim returnValue As Boolean = True
        Dim strSql As System.Text.StringBuilder
        Dim result As Integer
        Dim Command As Object

        Try
            strSql = New System.Text.StringBuilder

            Using Cmd As New SqlClient.SqlCommand
                Cmd.CommandTimeout = SqlCommandTimeout
                Cmd.Connection = m_DBSetting.DBConnection
                strSql.Append("UPDATE " & SalesPackingTBL)
                strSql.Append(" SET SO_No='")

                result = -1

                If _ConfirmInfo.sono.Trim <> String.Empty Then
                    ' The lookup joins detail and packing rows, groups by revision and DO_No and
                    ' orders by revision descending, so TOP 1 yields the DO_No from the highest
                    ' revision that references this sono in the company.
                    Command = ExecuteScalar(m_DBSetting, "SELECT top 1 SH.DO_No FROM " & SalesPackingDetailTBL & " SH INNER JOIN " & SalesPackingTBL & " S" _
                                & " ON sh.DO_No = s.DO_no WHERE sh.SO_No ='" & EscapeQuote(_ConfirmInfo.sono) & "' And S.Company_ID = " & _ConfirmInfo.intCompanyID _
                                & " group by sh.rev_no, SH.DO_No order by sh.rev_no desc")

                    If Command IsNot Nothing AndAlso Not Convert.IsDBNull(Command) Then
                        strSql.Append(Command.ToString)
                    Else
                        strSql.Append(" Null")
                    End If
                Else
                    strSql.Append(" Null")
                End If

                strSql.Append("'")
                ' Limits the update to this company and to packing rows of the confirmed revision.
                strSql.Append(" WHERE Company_ID = " & _ConfirmInfo.intCompanyID & " AND From_Rev_No='" & _ConfirmInfo.intRevTxnNo.ToString & "'")
                strSql.Append(" AND From_Rev_No=" & _ConfirmInfo.intRevTxnNo & " ")
                Cmd.CommandText = strSql.ToString
                result = Cmd.ExecuteNonQuery


                If result = -1 Then
                    returnValue = False
                    Return returnValue
                End If

                strSql = Nothing
                strSql = New System.Text.StringBuilder

                strSql.Append("UPDATE " & SalesOrderTBL)
                ' Every sales order whose PackNo appears among the SO_No values of this revision's
                ' detail rows gets PackingStatus Packing_FullPacked.
                strSql.Append(" SET PackingStatus='" & Packing_FullPacked & "' WHERE PackNo IN (SELECT DISTINCT SO_No FROM " & SalesPackingDetailTBL & " WHERE Rev_No=" & _ConfirmInfo.intRevTxnNo & ")")

                Cmd.CommandText = strSql.ToString
                result = Cmd.ExecuteNonQuery

                If result = -1 Then
                    returnValue = False
                    Return returnValue
                End If

                Return True
            End Using

        Catch ex As SqlException
            MsgBox(ex.Message)
            returnValue = False
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Confirms a packing revision. Only SalesPackingTXN does anything: it opens the shared
    ''' connection, starts a transaction with BEGIN TRAN, runs UpdatePackListTxnTable then
    ''' UpdateToSalesToPackingTable, rolling back and returning False if either fails, and commits
    ''' otherwise. Both helpers depend on the connection being opened here. Other types return
    ''' False; exceptions return False, and Finally closes the connection.
    ''' </summary>
    Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim sb As StringBuilder = Nothing
        ConfirmTxn = False

        Try
            cmd = New SqlClient.SqlCommand
            sb = New StringBuilder

            Select Case _ConfirmInfo.strType
                Case SalesPackingTXN
                    m_DBSetting.OpenDB()
                    cmd.Connection = m_DBSetting.DBConnection
                    cmd.CommandText = "BEGIN TRAN"
                    cmd.ExecuteNonQuery()

                    ' The helpers return False instead of throwing on SQL errors, so this check,
                    ' not the Catch, is what rolls the confirmation back.
                    If UpdatePackListTxnTable(_ConfirmInfo) = False Then
                        cmd.CommandText = "ROLLBACK TRAN"
                        cmd.ExecuteNonQuery()
                        Return False
                    End If

                    If UpdateToSalesToPackingTable(_ConfirmInfo) = False Then
                        cmd.CommandText = "ROLLBACK TRAN"
                        cmd.ExecuteNonQuery()
                        Return False
                    End If

                    cmd.CommandText = "COMMIT TRAN"
                    cmd.ExecuteNonQuery()

                    ConfirmTxn = True

            End Select

        Catch ex As Exception
            cmd.Dispose()
            sb = Nothing
        Finally
            m_DBSetting.CloseDB()
        End Try

    End Function

#End Region

#End Region


End Class

' Holds one sales picking document's database setting, master row, attachment table, conversion
' source info and two lists of revision relation rows, and adds shared checks that count
' outstanding lines on sales delivery order and picking revisions. Each shared check opens the
' DBsetting it is given, runs one SELECT, closes the connection and turns a count or row count
' into a Boolean. The instance lookups use the setting given to the constructor and return a
' DataSet holding one named table. Build the object through New before calling AddMasterRev or
' AddRevDetail, because the constructor is what creates both relation lists.
Imports System.Text


Partial Public Class clsNewSalesPicking
    Private pDBSetting As DBsetting
    Private pMasterTable As clsNewSalesPicking.SalesPickingMasterTable
    Private pAttachmentTable As DataTable

    ''' <summary>
    ''' Only stored and handed back by FromConvertToInfo; nothing in this class reads it.
    ''' </summary>
    Private pFromConvertToInfo As SalesModuleConvertToInfo
    ''' <summary>
    ''' Both lists start as Nothing and get their empty ArrayList in New, so the Add and Clear
    ''' methods depend on that constructor having run.
    ''' </summary>
    Private pSalesPickingRevRelMasterTable As ArrayList = Nothing
    Private pSalesPickingRevRelDetailTable As ArrayList = Nothing

    Public Property DBSetting() As DBsetting
        Get
            Return pDBSetting
        End Get
        Set(ByVal value As DBsetting)
            pDBSetting = value
        End Set
    End Property

    Public Property MasterRow() As clsNewSalesPicking.SalesPickingMasterTable
        Get
            Return pMasterTable
        End Get
        Set(ByVal value As clsNewSalesPicking.SalesPickingMasterTable)
            pMasterTable = value
        End Set
    End Property

    Public Property AttachmentTable() As DataTable
        Get
            Return pAttachmentTable
        End Get
        Set(ByVal value As DataTable)
            pAttachmentTable = value
        End Set
    End Property

    Public Property FromConvertToInfo() As SalesModuleConvertToInfo
        Get
            Return pFromConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            pFromConvertToInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the setting for GetSalesPickingDetailsByItemCode and GetSalesPickingDetailsBySO, which
    ''' open and close it themselves, and gives each relation list a fresh, empty ArrayList.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        pDBSetting = dbSet
        ' The pieces name the same connection under their own fields.
        p_Db = dbSet : objDb = dbSet : mobjDB = dbSet : DB = dbSet : m_DBSetting = dbSet : DBConnection = dbSet : dbConnSetting = dbSet
        pSalesPickingRevRelMasterTable = New ArrayList
        pSalesPickingRevRelDetailTable = New ArrayList
    End Sub

    ''' <summary>
    ''' Rows are appended in call order with no duplicate check, so adding the same row twice stores
    ''' it twice.
    ''' </summary>
    Public Sub AddMasterRev(ByVal _Row As SalesPickingRevRelTable)
        Me.pSalesPickingRevRelMasterTable.Add(_Row)
    End Sub

    Public Sub AddRevDetail(ByVal _Row As SalesPickingRevRelDetailTable)
        Me.pSalesPickingRevRelDetailTable.Add(_Row)
    End Sub

    ''' <summary>
    ''' Empties the detail list only; the master revision list is cleared separately by
    ''' ClearMasterRev.
    ''' </summary>
    Public Sub ClearRevDetail()
        Me.pSalesPickingRevRelDetailTable.Clear()
    End Sub

    Public Sub ClearMasterRev()
        Me.pSalesPickingRevRelMasterTable.Clear()
    End Sub

    ''' <summary>
    ''' Returns True when any uncancelled, non-free line of the revision for this item has a Qty
    ''' below RetrieveQty. Example: a line with Qty 10 and RetrieveQty 12 is found, so the result is
    ''' True. With RetrieveQty 10 the test 10 &lt; 10 fails, so the result is False. When several
    ''' lines share the item, one short line is enough. A SqlException also yields True, so a
    ''' database error reads as over-retrieve.
    ''' </summary>
    Public Shared Function IsSalesOrderOverRetrieve(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal strSalesOrderNo As String, ByVal RetrieveQty As Double, ByVal ItemCode As String) As Boolean
        Try
            dbconn.OpenDB()

            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandType = CommandType.Text
            da.SelectCommand.CommandText = "SELECT [Line_Item_No] From [Sales_Delivery_Order_Revision_Rel_Detail] Where [Company_ID]=" & company_id & " And [Sales_Delivery_Order_Revision_RefNo] = @SalesOrderNo and [Item_Code] = @ItemCode And [Free_Item] = " & 0 & " and [Qty] < " & RetrieveQty & " and [Is_Cancelled] = " & 0
            ' The reference number is trimmed and upper-cased before matching, and a Nothing
            ' ItemCode is sent as an empty string rather than as a null parameter.
            da.SelectCommand.Parameters.AddWithValue("@SalesOrderNo", strSalesOrderNo.Trim.ToUpper)
            da.SelectCommand.Parameters.AddWithValue("@ItemCode", If(ItemCode, String.Empty))

            da.Fill(ds)
            ' Only the row count matters; the Line_Item_No values that come back are never read.
            If ds.Tables(0).Rows.Count > 0 Then
                dbconn.CloseDB()
                da.Dispose()
                ds.Dispose()
                Return True
            Else
                dbconn.CloseDB()
                da.Dispose()
                ds.Dispose()
                Return False
            End If
        Catch ex As SqlClient.SqlException
            dbconn.CloseDB()
            Return True
        End Try
    End Function


    ''' <summary>
    ''' Counts the uncancelled lines of the picking revision whose Pack differs from Qty, and
    ''' returns True when there are none. Example: every line at Pack 5 and Qty 5 gives 0, so True;
    ''' one line at Pack 3 and Qty 5 gives 1, so False. Under SQL Server's default null handling, a
    ''' line with a NULL Pack fails the &lt;&gt; test and is not counted. A SqlException returns
    ''' True.
    ''' </summary>
    Public Shared Function IsPickingFullyPack(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal StrPickingRevision As String = Nothing) As Boolean
        Try
            dbconn.OpenDB()

            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandType = CommandType.Text

            If StrPickingRevision IsNot Nothing Then
                da.SelectCommand.CommandText = "SELECT COUNT([Line_Item_No]) From [Sales_Picking_Revision_Rel_Detail] Where [Sales_Picking_Revision_RefNo] = @PickingRevision And [Pack] <> [Qty] and [Is_Cancelled] = 0"
                da.SelectCommand.Parameters.AddWithValue("@PickingRevision", StrPickingRevision)
            End If

            ' ExecuteScalar returns the single COUNT value. CInt turns it into an Integer so it
            ' can be compared with zero.
            If CInt(da.SelectCommand.ExecuteScalar) = 0 Then
                dbconn.CloseDB()
                da.Dispose()
                ds.Dispose()
                Return True
            Else
                dbconn.CloseDB()
                da.Dispose()
                ds.Dispose()
                Return False
            End If
        Catch ex As SqlClient.SqlException
            dbconn.CloseDB()
            Return True
        End Try
    End Function


    ''' <summary>
    ''' With only the sales order revision given, counts uncancelled, non-free lines whose
    ''' Deliver_Qty is set but differs from Qty. A count of zero means fully delivered. Example: Qty
    ''' 10 with Deliver_Qty 4 is counted, so the result is False. Lines whose Deliver_Qty is NULL
    ''' are excluded by the IS NOT NULL test, so they never make the result False. A SqlException
    ''' returns True.
    ''' </summary>
    Public Shared Function IsSalesOrderFullyDeliver(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal strSalesOrderRevision As String = Nothing, Optional ByVal StrPickingRevision As String = Nothing) As Boolean
        Try
            dbconn.OpenDB()

            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandType = CommandType.Text
            If StrPickingRevision Is Nothing AndAlso strSalesOrderRevision IsNot Nothing Then
                da.SelectCommand.CommandText = "SELECT COUNT([Line_Item_No]) From [Sales_Delivery_Order_Revision_Rel_Detail] Where [Sales_Delivery_Order_Revision_RefNo] = @SalesOrderRevision And [Deliver_Qty] Is Not Null And [Deliver_Qty] <> [Qty] and [Is_Cancelled] = 0 And Free_Item = 0"
                da.SelectCommand.Parameters.AddWithValue("@SalesOrderRevision", strSalesOrderRevision)
            ElseIf StrPickingRevision IsNot Nothing Then

            End If
            If CInt(da.SelectCommand.ExecuteScalar) = 0 Then
                dbconn.CloseDB()
                da.Dispose()
                ds.Dispose()
                Return True
            Else
                dbconn.CloseDB()
                da.Dispose()
                ds.Dispose()
                Return False
            End If
        Catch ex As SqlClient.SqlException
            dbconn.CloseDB()
            Return True
        End Try
    End Function

    Public Shared Function IsPickingHasFullyDelivered(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal StrRevisionNo As String) As Boolean
        Try
            dbconn.OpenDB()

            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandType = CommandType.Text
            da.SelectCommand.CommandText = "SELECT COUNT([Sales_Picking_Revision_RefNo]) From [Sales_Picking_Revision_Rel_Detail] Where [Sales_Picking_Revision_RefNo] = @RevisionNo and [SO_Line_Item_No] not in (Select [Line_Item_No] from [Sales_Delivery_Order_Revision_Rel_Detail] Where [Sales_Delivery_Order_Revision_RefNo] = @RevisionNo and [Free_Item] = 0 and [Deliver_Qty] In (Select [Qty] From [Sales_Delivery_Order_Revision_Rel_Detail] where [Sales_Delivery_Order_Revision_RefNo] = @RevisionNo And Free_Item = 0 and [Is_Edited]=1 and [Line_Item_No] not in(select [SO_Line_Item_No] from [Sales_Picking_Revision_Rel_Detail] where [Sales_Picking_Revision_RefNo] = @RevisionNo and [Is_Edited]=1))) and [Is_Cancelled] = 0"
            ' A Nothing revision number is sent as an empty string, which makes the outer query
            ' search for an empty reference.
            da.SelectCommand.Parameters.AddWithValue("@RevisionNo", If(StrRevisionNo, String.Empty))
            If CInt(da.SelectCommand.ExecuteScalar) = 0 Then
                dbconn.CloseDB()
                da.Dispose()
                ds.Dispose()
                Return True
            Else
                dbconn.CloseDB()
                da.Dispose()
                ds.Dispose()
                Return False
            End If
        Catch ex As SqlClient.SqlException
            dbconn.CloseDB()
            Return True
        End Try
    End Function

    ''' <summary>
    ''' First reads Line_Item_No and Deliver_Qty for the uncancelled lines of SoNo whose line number
    ''' appears in the table named by ToType plus "_Revision_Rel_Detail". Then it builds a second
    ''' statement from those Deliver_Qty values and returns True when that count is nonzero. If the
    ''' first query finds no rows, or any exception is caught, no Return runs, so the function
    ''' yields False, the Boolean default.
    ''' </summary>
    Public Shared Function IsHasRemainingPicking(ByRef dbset As DBsetting, ByVal company_id As Integer, ByVal SoNo As String, ByVal ToType As String) As Boolean
        Try
            dbset.OpenDB()

            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbset.DBConnection
            da.SelectCommand.CommandType = CommandType.Text
            ' Any "]" in ToType is doubled so that it stays inside the bracketed table name
            ' instead of closing it.
            da.SelectCommand.CommandText = "SELECT [Line_Item_No],[Deliver_Qty] FROM [Sales_Delivery_Order_Revision_Rel_Detail] WHERE [Sales_Delivery_Order_Revision_RefNo] = '" & FormatSQLString(SoNo) & "' AND [Line_Item_No] IN (SELECT [Line_Item_No] FROM [" & If(ToType, String.Empty).Replace("]", "]]") & "_Revision_Rel_Detail]) AND [Is_Cancelled] = 0"

            da.Fill(ds, "SO")
            Dim sb As New System.Text.StringBuilder
            sb.Append("SELECT COUNT([SO_Line_Item_No])")
            If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                ' Each Deliver_Qty value goes into the text followed by a comma. Example: values 5
                ' and 3 give "5,3,".
                For Each firstDR As DataRow In ds.Tables(0).Rows
                    sb.Append(firstDR("Deliver_Qty").ToString)
                    sb.Append(",")
                Next
                ' Drops the trailing comma left by the loop, so "5,3," becomes "5,3". This runs
                ' only inside the row-count guard, where at least one value was appended.
                sb.Remove(sb.Length - 1, 1)
                sb.Append(") AND")
                sb.Append("(")
                sb.Append("SELECT COUNT([SO_Line_Item_No]) FROM [Sales_Picking_Revision_Rel_Detail] WHERE [Is_Cancelled] = 0")

                da.SelectCommand.CommandText = sb.ToString

                If CInt(da.SelectCommand.ExecuteScalar) = 0 Then
                    dbset.CloseDB()
                    da.Dispose()
                    ds.Dispose()
                    Return False
                Else
                    dbset.CloseDB()
                    da.Dispose()
                    ds.Dispose()
                    Return True
                End If
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' With only the sales order revision, counts uncancelled lines whose Invoice_Qty differs from
    ''' Deliver_Qty, free items included. With only the picking revision, it does the same count for
    ''' non-free lines across every delivery order revision the picking details reference. Example:
    ''' Deliver_Qty 8 with Invoice_Qty 8 is not counted, while Deliver_Qty 8 with Invoice_Qty 5
    ''' makes the result False. A SqlException returns True.
    ''' </summary>
    Public Shared Function IsSalesOrderFullyInvoice(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal strSalesOrderRevision As String = Nothing, Optional ByVal StrPickingRevision As String = Nothing) As Boolean
        Try
            dbconn.OpenDB()

            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandType = CommandType.Text
            If StrPickingRevision Is Nothing AndAlso strSalesOrderRevision IsNot Nothing Then
                da.SelectCommand.CommandText = "SELECT COUNT([Line_Item_No]) From [Sales_Delivery_Order_Revision_Rel_Detail] Where [Invoice_Qty] <> [Deliver_Qty] and [Is_Cancelled] = " & 0 & " And [Sales_Delivery_Order_Revision_RefNo] ='" & FormatSQLString(strSalesOrderRevision) & "'"
            ElseIf StrPickingRevision IsNot Nothing AndAlso strSalesOrderRevision Is Nothing Then
                da.SelectCommand.CommandText = "SELECT COUNT([Line_Item_No]) FROM [Sales_Delivery_Order_Revision_Rel_Detail] WHERE [Sales_Delivery_Order_Revision_RefNo] IN (Select [Sales_Delivery_Order_Revision_RefNo] from [Sales_Picking_Revision_Rel_Detail] Where [Sales_Picking_Revision_RefNo] = @PickingRevision) and [Deliver_Qty] <> [Invoice_Qty] AND [Free_Item] = " & 0 & " AND [Is_Cancelled] = 0"
                da.SelectCommand.Parameters.AddWithValue("@PickingRevision", StrPickingRevision)
            ElseIf StrPickingRevision IsNot Nothing Then

            End If
            If CInt(da.SelectCommand.ExecuteScalar) = 0 Then
                dbconn.CloseDB()
                da.Dispose()
                ds.Dispose()
                Return True
            Else
                dbconn.CloseDB()
                da.Dispose()
                ds.Dispose()
                Return False
            End If
        Catch ex As SqlClient.SqlException
            dbconn.CloseDB()
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Narrows the delivery check to items whose store item category has Inventory set to 'N',
    ''' through the inner join on the derived table C. Uncancelled, non-free lines are then counted
    ''' when Deliver_Qty differs from Qty, and zero returns True. Lines for inventory items never
    ''' enter the count, so an order holding only those items returns True. A SqlException returns
    ''' True.
    ''' </summary>
    Public Shared Function IsNonInventoryItemSalesOrderFullyDeliver(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal strSalesOrderRevision As String = Nothing) As Boolean
        Try
            dbconn.OpenDB()

            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandType = CommandType.Text
            If strSalesOrderRevision IsNot Nothing Then
                da.SelectCommand.CommandText = "SELECT COUNT([Sales_Delivery_Order_Revision_Rel_Detail].[Line_Item_No]) FROM (select [Store_Item].[Item_Code] from [Store_Item] inner join [Inventory_Category] on [Inventory_Category].[IC_ID]=[Store_Item].[IC_ID] where [Inventory_Category].[Inventory]='N') [C] INNER JOIN [Sales_Delivery_Order_Revision_Rel_Detail] ON [C].[Item_Code]=[Sales_Delivery_Order_Revision_Rel_Detail].[Item_Code] Where [Sales_Delivery_Order_Revision_Rel_Detail].[Sales_Delivery_Order_Revision_RefNo] = @SalesOrderRevision and [Sales_Delivery_Order_Revision_Rel_Detail].[Deliver_Qty] <> [Sales_Delivery_Order_Revision_Rel_Detail].[Qty] and [Sales_Delivery_Order_Revision_Rel_Detail].[Is_Cancelled] = " & 0 & " AND [Sales_Delivery_Order_Revision_Rel_Detail].[Free_Item] = " & 0
                da.SelectCommand.Parameters.AddWithValue("@SalesOrderRevision", strSalesOrderRevision)
            End If
            If CInt(da.SelectCommand.ExecuteScalar) = 0 Then
                dbconn.CloseDB()
                da.Dispose()

                Return True
            Else
                dbconn.CloseDB()
                da.Dispose()

                Return False
            End If
        Catch ex As SqlClient.SqlException
            dbconn.CloseDB()
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Same non-inventory filter as the delivery check above, but it compares Invoice_Qty with the
    ''' ordered Qty, not with Deliver_Qty. Example: Qty 6 with Invoice_Qty 6 is not counted. A
    ''' SqlException returns True.
    ''' </summary>
    Public Shared Function IsNonInventoryItemSalesOrderFullyInvoice(ByRef dbconn As DBsetting, ByVal company_id As Integer, Optional ByVal strSalesOrderRevision As String = Nothing) As Boolean
        Try
            dbconn.OpenDB()

            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandType = CommandType.Text
            If strSalesOrderRevision IsNot Nothing Then
                da.SelectCommand.CommandText = "SELECT COUNT([Sales_Delivery_Order_Revision_Rel_Detail].[Line_Item_No]) FROM (select [Store_Item].[Item_Code] from [Store_Item] inner join [Inventory_Category] on [Inventory_Category].[IC_ID]=[Store_Item].[IC_ID] where [Inventory_Category].[Inventory]='N') [C] INNER JOIN [Sales_Delivery_Order_Revision_Rel_Detail] ON [C].[Item_Code]=[Sales_Delivery_Order_Revision_Rel_Detail].[Item_Code] Where [Sales_Delivery_Order_Revision_Rel_Detail].[Sales_Delivery_Order_Revision_RefNo] = @SalesOrderRevision And [Sales_Delivery_Order_Revision_Rel_Detail].[Invoice_Qty] <> [Sales_Delivery_Order_Revision_Rel_Detail].[Qty] and [Sales_Delivery_Order_Revision_Rel_Detail].[Is_Cancelled] = 0 AND [Sales_Delivery_Order_Revision_Rel_Detail].[Free_Item] = 0"
                da.SelectCommand.Parameters.AddWithValue("@SalesOrderRevision", strSalesOrderRevision)
            End If
            If CInt(da.SelectCommand.ExecuteScalar) = 0 Then
                dbconn.CloseDB()
                da.Dispose()
                Return True
            Else
                dbconn.CloseDB()
                da.Dispose()
                Return False
            End If
        Catch ex As SqlClient.SqlException
            dbconn.CloseDB()
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Returns every uncancelled picking line for the item in the company, oldest Document_Date
    ''' first, in a table named "SalesPickingDetails". The customer does not filter rows; it only
    ''' decides which columns are returned. If the query throws, the adapter is disposed, the
    ''' connection is closed and the DataSet built before the failure is still returned.
    ''' </summary>
    Public Function GetSalesPickingDetailsByItemCode(ByVal company_id As Integer, ByVal strItemCode As String, ByVal Customer As String) As DataSet
        Dim adapter As SqlClient.SqlDataAdapter = Nothing
        Dim resultDs As DataSet = Nothing
        Dim sqlStr As System.Text.StringBuilder = Nothing

        Try
            adapter = New SqlClient.SqlDataAdapter
            resultDs = New DataSet
            sqlStr = New System.Text.StringBuilder

            ' VB's Trim turns Nothing into an empty string, so a Nothing Customer takes this
            ' branch. Customer_Issue_No is then blank and Customer_Code comes from the picking
            ' line itself.
            If Trim(Customer) = String.Empty Then
                sqlStr.Append("SELECT '' AS [Customer_Issue_No], [Sales_Picking_Revision_Info].[Sales_Picking_Revision_RefNo], [Sales_Picking_Revision_Info].[Document_Date], [Sales_Picking_Revision_Rel_Detail].[Customer_Code], [Sales_Picking_Revision_Rel_Detail].[Line_Item_No], ")
            Else
                ' With a customer given, each row shows the customer issue revision number, and
                ' the passed customer value is echoed as Customer_Code on every row.
                sqlStr.Append("SELECT [Customer_Issue_Revision_Info].[Customer_Issue_Revision_RefNo] AS [Customer_Issue_No], [Sales_Picking_Revision_Info].[Sales_Picking_Revision_RefNo], [Sales_Picking_Revision_Info].[Document_Date], @Customer AS [Customer_Code], [Sales_Picking_Revision_Rel_Detail].[Line_Item_No], ")
            End If

            ' Both CASE arms give the same text, so Source_Type is always 'PICKING' for
            ' Is_Cancelled values 0 and 1, and To_Type below is likewise 'SO'.
            sqlStr.Append("CASE [Sales_Picking_Revision_Rel_Detail].[Is_Cancelled] WHEN 0 THEN 'PICKING' WHEN 1 THEN 'PICKING' END AS [Source_Type], [Sales_Picking_Revision_Info].[Sales_Picking_RefNo] AS [Source_RefNo], [Sales_Picking_Revision_Rel_Detail].[Sales_Picking_Revision_RefNo] AS [Source_Revision_RefNo] ,")
            sqlStr.Append("CASE [Sales_Picking_Revision_Rel_Detail].[Is_Cancelled] WHEN 0 THEN 'SO' WHEN 1 THEN 'SO' END AS [To_Type], [Sales_Picking_Revision_Rel_Detail].[Sales_Delivery_Order_Revision_RefNo] AS [To_RefNo], [Sales_Picking_Revision_Rel_Detail].[SO_Line_Item_No] AS [To_Line_Item_No], ")
            sqlStr.Append("[Sales_Picking_Revision_Rel_Detail].[Item_Code], [Sales_Picking_Revision_Rel_Detail].[Qty], [Sales_Picking_Revision_Rel_Detail].[Deliver_Qty] ")
            sqlStr.Append("FROM [Sales_Picking_Revision_Rel_Detail] ")
            ' The customer issue tables are LEFT JOINed, so picking lines with no issue still
            ' appear. A picking line matched by several issue lines appears once per match.
            sqlStr.Append("LEFT JOIN [Customer_Issue_Revision_Rel_Detail] ON [Sales_Picking_Revision_Rel_Detail].[Sales_Picking_Revision_RefNo]=[Customer_Issue_Revision_Rel_Detail].[Sales_Picking_RefNo] ")
            sqlStr.Append("AND [Sales_Picking_Revision_Rel_Detail].[Line_Item_No]=[Customer_Issue_Revision_Rel_Detail].[Sales_Picking_Line_Item_No] ")
            sqlStr.Append("INNER JOIN [Sales_Picking_Revision_Info] ON [Sales_Picking_Revision_Rel_Detail].[Sales_Picking_Revision_RefNo]=[Sales_Picking_Revision_Info].[Sales_Picking_Revision_RefNo] ")
            sqlStr.Append("LEFT JOIN [Customer_Issue_Revision_Info] ON [Customer_Issue_Revision_Info].[Customer_Issue_RefNo]=[Customer_Issue_Revision_Rel_Detail].[Customer_Issue_RefNo] AND [Customer_Issue_Revision_Info].[Customer_Issue_Revision_RefNo]=[Customer_Issue_Revision_Rel_Detail].[Customer_Issue_Revision_RefNo] ")
            sqlStr.Append("WHERE [Sales_Picking_Revision_Rel_Detail].[Company_ID]=" & company_id & " AND [Sales_Picking_Revision_Rel_Detail].[Is_Cancelled]=0 ")
            sqlStr.Append("AND [Sales_Picking_Revision_Rel_Detail].[Item_Code]=@ItemCode ORDER BY [Sales_Picking_Revision_Info].[Document_Date] ASC")

            pDBSetting.OpenDB()
            adapter.SelectCommand = New SqlClient.SqlCommand
            adapter.SelectCommand.Connection = pDBSetting.DBConnection
            adapter.SelectCommand.CommandText = sqlStr.ToString
            adapter.SelectCommand.Parameters.AddWithValue("@ItemCode", If(strItemCode, String.Empty))
            ' @Customer is added only when the SQL from the else branch above refers to it, so the
            ' parameters always match the chosen text.
            If Not Trim(Customer) = String.Empty Then
                adapter.SelectCommand.Parameters.AddWithValue("@Customer", Customer)
            End If
            adapter.Fill(resultDs, "SalesPickingDetails")
            adapter.Dispose()
            pDBSetting.CloseDB()
            sqlStr = Nothing
        Catch ex As Exception
            adapter.Dispose()
            pDBSetting.CloseDB()
            sqlStr = Nothing
        End Try
        Return resultDs
    End Function


    ''' <summary>
    ''' Starts from the uncancelled customer issue lines tied to the sales order revision and walks
    ''' back to the picking line they came from. Each row carries the picking revision number, the
    ''' echoed order reference, the order line number and the order's SO_Number. The inner joins
    ''' drop issue lines that lack a matching picking line, picking header or order header. Failure
    ''' handling matches GetSalesPickingDetailsByItemCode.
    ''' </summary>
    Public Function GetSalesPickingDetailsBySO(ByVal CompanyID As Integer, ByVal strSONO As String) As DataSet
        Dim adapter As SqlClient.SqlDataAdapter = Nothing
        Dim resultDs As DataSet = Nothing
        Dim sqlStr As System.Text.StringBuilder = Nothing

        Try
            adapter = New SqlClient.SqlDataAdapter
            resultDs = New DataSet
            sqlStr = New System.Text.StringBuilder
            sqlStr.Append("SELECT [Sales_Picking_Revision_Info].[Sales_Picking_Revision_RefNo] AS [Source_Revision_RefNo] ,@SONO AS [Sales_Delivery_Order_Revision_RefNo] ,[Sales_Picking_Revision_Rel_Detail].[SO_Line_Item_No] AS [Sales_Delivery_Order_Revision_Line_Item_No] ")
            sqlStr.Append(",[Sales_Delivery_Order_Revision_Info].[SO_Number] AS [Source_RefNo] ")
            sqlStr.Append("FROM [Customer_Issue_Revision_Rel_Detail] ")
            sqlStr.Append("INNER JOIN [Sales_Picking_Revision_Rel_Detail] ON [Customer_Issue_Revision_Rel_Detail].[Sales_Picking_Revision_RefNo]=[Sales_Picking_Revision_Rel_Detail].[Sales_Picking_Revision_RefNo] ")
            sqlStr.Append("AND [Customer_Issue_Revision_Rel_Detail].[Sales_Picking_Line_Item_No]=[Sales_Picking_Revision_Rel_Detail].[Line_Item_No] ")
            sqlStr.Append("INNER JOIN [Sales_Picking_Revision_Info] ")
            sqlStr.Append("ON [Sales_Picking_Revision_Info].[Sales_Picking_Revision_RefNo] = [Sales_Picking_Revision_Rel_Detail].[Sales_Picking_Revision_RefNo] ")
            ' The picking header must match on reference, Company_ID and Branch_ID together, so a
            ' header stored under another branch is not joined.
            sqlStr.Append("AND [Sales_Picking_Revision_Info].[Company_ID]=[Sales_Picking_Revision_Rel_Detail].[Company_ID] ")
            sqlStr.Append("AND [Sales_Picking_Revision_Info].[Branch_ID]=[Sales_Picking_Revision_Rel_Detail].[Branch_ID] ")
            sqlStr.Append("INNER JOIN [Sales_Delivery_Order_Revision_Info] ON [Sales_Picking_Revision_Rel_Detail].[Sales_Delivery_Order_Revision_RefNo]=[Sales_Delivery_Order_Revision_Info].[Sales_Delivery_Order_Revision_RefNo] ")
            ' The company filter applies only to the customer issue lines; the joined picking and
            ' order rows are matched by reference alone.
            sqlStr.Append("WHERE [Customer_Issue_Revision_Rel_Detail].[Company_ID]=" & CompanyID & " AND [Customer_Issue_Revision_Rel_Detail].[Sales_Delivery_Order_Revision_RefNo]=@SONO ")
            sqlStr.Append("AND [Customer_Issue_Revision_Rel_Detail].[Is_Cancelled]=0")

            pDBSetting.OpenDB()
            adapter.SelectCommand = New SqlClient.SqlCommand
            adapter.SelectCommand.Connection = pDBSetting.DBConnection
            adapter.SelectCommand.CommandText = sqlStr.ToString
            adapter.SelectCommand.Parameters.AddWithValue("@SONO", If(strSONO, String.Empty))
            adapter.Fill(resultDs, "SalesPickingDetails")
            adapter.Dispose()
            pDBSetting.CloseDB()
            sqlStr = Nothing
        Catch ex As Exception
            adapter.Dispose()
            pDBSetting.CloseDB()
            sqlStr = Nothing
        End Try
        Return resultDs
    End Function
End Class

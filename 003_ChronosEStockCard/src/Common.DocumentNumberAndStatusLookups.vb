' Builds lookup tables for company-scoped document numbers, status codes, tax codes and a single
' product record, each read from SQL Server through the connection held by a DBsetting. Every list
' function follows one pattern: it builds a text SELECT filtered on the company key and sorted on
' the display column, fills a new DataSet under a fixed table name, and, when AddEmptyRow is True,
' puts a blank row at position 0 before returning. The list functions leave opening the connection
' to SqlDataAdapter.Fill, which opens a closed connection and closes it again afterwards but
' leaves an already open one open. LookupItem instead brackets its query with OpenDB and CloseDB.
' Nothing is cached, so each call goes back to the database.
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports Chronos.EStockCard.DBsetting
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlServerCe
Partial Public Class Common

#Region "Lookup Function"

    ''' <summary>
    ''' Returns delivery order keys and numbers for one company in a table named "DONo", with PH_PK
    ''' as the key column and PH_DONo as the display column.
    ''' </summary>
    Public Shared Function LookupDONo(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' CompanyID is joined into the SQL text as a number, so the query returns only that
        ' company's rows, sorted by number.
        da.SelectCommand.CommandText = "SELECT PH_PK, PH_DONo FROM Purchase WHERE PH_CP_FK  = " & CompanyID & " ORDER BY PH_DONo"
        da.Fill(ds, "DONo")

        ' The optional blank row gives a bound lookup a "nothing selected" entry. For example, if
        ' three orders come back, the table holds four rows and the blank one is at index 0.
        If AddEmptyRow = True Then
            Dim dr As DataRow
            ' NewRow gives the row the table's schema. Only the display column is set, so PH_PK
            ' stays DBNull, and callers can use that to tell the blank entry from a real one.
            dr = ds.Tables("DONo").NewRow
            dr("PH_DONo") = String.Empty
            ' InsertAt puts the blank row first, so it comes before the sorted results instead of
            ' being added at the end.
            ds.Tables("DONo").Rows.InsertAt(dr, 0)
            ' AcceptChanges marks the blank row as Unchanged rather than Added, so GetChanges or a
            ' later adapter Update does not treat it as a new record.
            ds.Tables("DONo").AcceptChanges()
        End If

        ' Disposing the adapter does not affect the returned DataSet, which holds its own copy of
        ' the rows.
        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Same pattern as LookupDONo for purchase invoices: PI_PK and PI_InvNo go into table "InvNo",
    ''' with the blank row's PI_InvNo set to an empty string.
    ''' </summary>
    Public Shared Function LookupInvNo(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT PI_PK, PI_InvNo FROM PurchaseInv WHERE PI_CP_FK  = " & CompanyID & " ORDER BY PI_InvNo"
        da.Fill(ds, "InvNo")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("InvNo").NewRow
            dr("PI_InvNo") = String.Empty
            ds.Tables("InvNo").Rows.InsertAt(dr, 0)
            ds.Tables("InvNo").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Same pattern for purchase orders: POM_PK and POM_PONo go into table "PONo".
    ''' </summary>
    Public Shared Function LookupPONo(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT POM_PK, POM_PONo FROM PurchaseOrder WHERE POM_CP_FK  = " & CompanyID & " ORDER BY POM_PONo"
        da.Fill(ds, "PONo")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("PONo").NewRow
            dr("POM_PONo") = String.Empty
            ds.Tables("PONo").Rows.InsertAt(dr, 0)
            ds.Tables("PONo").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Same pattern for goods receipt notes: PGH_PK and PGH_GRNo go into table "GRNo".
    ''' LookupGRejectNo uses the same table name.
    ''' </summary>
    Public Shared Function LookupGRNo(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT PGH_PK, PGH_GRNo FROM GoodReceiptNote WHERE PGH_CP_FK  = " & CompanyID & " ORDER BY PGH_GRNo"
        da.Fill(ds, "GRNo")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("GRNo").NewRow
            dr("PGH_GRNo") = String.Empty
            ds.Tables("GRNo").Rows.InsertAt(dr, 0)
            ds.Tables("GRNo").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Same pattern for sales returns: SRH_PK and SRH_SRNo go into table "SRNo".
    ''' </summary>
    Public Shared Function LookupSReturnNo(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT SRH_PK, SRH_SRNo FROM SalesReturn WHERE SRH_CP_FK  = " & CompanyID & " ORDER BY SRH_SRNo"
        da.Fill(ds, "SRNo")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("SRNo").NewRow
            dr("SRH_SRNo") = String.Empty
            ds.Tables("SRNo").Rows.InsertAt(dr, 0)
            ds.Tables("SRNo").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Returns ReturnStatus rows as RS_PK, RS_Status and RS_Desc in table "SRStatus". RS_Desc is
    ''' the display column, so it is both the sort key and the field left empty in the blank row.
    ''' </summary>
    Public Shared Function LookupSReturnStatus(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' The IN list limits the result to the four listed RS_PK values for this company. A key
        ' missing for the company simply produces fewer rows, not an error.
        da.SelectCommand.CommandText = "SELECT RS_PK, RS_Status, RS_Desc FROM ReturnStatus WHERE RS_CP_FK  = " & CompanyID _
                                & " AND RS_PK IN (72,73,75,79) ORDER BY RS_Desc"
        da.Fill(ds, "SRStatus")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("SRStatus").NewRow
            dr("RS_Desc") = String.Empty
            ds.Tables("SRStatus").Rows.InsertAt(dr, 0)
            ds.Tables("SRStatus").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function

    ''' <summary>
    ''' Returns two ReturnStatus entries in a table named "GRStatus". LookupGRStatus also uses that
    ''' name, so code that reads the table by name cannot tell which function filled it.
    ''' </summary>
    Public Shared Function LookupGRejectStatus(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' The EN_ names sit inside the string literal, so they reach the server as written and are
        ' resolved there, not by VB. The other status lookups below that use EN_ names work the
        ' same way.
        da.SelectCommand.CommandText = "SELECT RS_PK, RS_Status, RS_Desc FROM ReturnStatus WHERE RS_CP_FK  = " & CompanyID _
                                & " AND RS_PK in (EN_GROssGoodFine, EN_GRFineGoodFine) ORDER BY RS_Desc"
        da.Fill(ds, "GRStatus")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("GRStatus").NewRow
            dr("RS_Desc") = String.Empty
            ds.Tables("GRStatus").Rows.InsertAt(dr, 0)
            ds.Tables("GRStatus").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Returns GoodReject keys and numbers. The table is named "GRNo", the same as in LookupGRNo,
    ''' so callers must read GRJ_No, not PGH_GRNo, from it.
    ''' </summary>
    Public Shared Function LookupGRejectNo(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT GRJ_PK, GRJ_No FROM GoodReject WHERE GRJ_CP_FK  = " & CompanyID & " ORDER BY GRJ_No"
        ' Each call fills a new DataSet, so sharing the table name with LookupGRNo causes no clash
        ' inside one result.
        da.Fill(ds, "GRNo")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("GRNo").NewRow
            dr("GRJ_No") = String.Empty
            ds.Tables("GRNo").Rows.InsertAt(dr, 0)
            ds.Tables("GRNo").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Returns tax keys and codes in table "Tax_Name", with TAX_Code as the display column despite
    ''' the table name.
    ''' </summary>
    Public Shared Function LookupTaxName(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' Besides the company filter, only rows with TAX_Sts equal to 3 are returned. The same
        ' value also filters products in LookupItem.
        da.SelectCommand.CommandText = "SELECT TAX_PK, TAX_Code FROM Tax WHERE TAX_CP_FK  = " _
                                    & CompanyID & " AND TAX_Sts = 3 ORDER BY TAX_Code"
        da.Fill(ds, "Tax_Name")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("Tax_Name").NewRow
            dr("TAX_Code") = String.Empty
            ds.Tables("Tax_Name").Rows.InsertAt(dr, 0)
            ds.Tables("Tax_Name").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Returns the ReturnStatus rows named by the two EN_ identifiers in the query, in a table
    ''' named "ShippingStatus".
    ''' </summary>
    Public Shared Function LookupShippingStatus(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' The filter checks RS_PK against two names, so at most two entries per company come back,
        ' plus the optional blank row.
        da.SelectCommand.CommandText = "SELECT RS_PK, RS_Status, RS_Desc FROM ReturnStatus WHERE RS_CP_FK  = " & CompanyID _
        & " AND RS_PK in (EN_SRSentStatus,EN_SRNotSentStatus) ORDER BY RS_Desc"
        da.Fill(ds, "ShippingStatus")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("ShippingStatus").NewRow
            dr("RS_Desc") = String.Empty
            ds.Tables("ShippingStatus").Rows.InsertAt(dr, 0)
            ds.Tables("ShippingStatus").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Returns up to three ReturnStatus entries in a table named "DOStatus". EN_CREATEDStatus also
    ''' appears in LookupPOStatus, so the same entry can be offered in both lists.
    ''' </summary>
    Public Shared Function LookupDOStatus(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT RS_PK, RS_Status, RS_Desc FROM ReturnStatus WHERE RS_CP_FK  = " & CompanyID _
                & " AND RS_PK in (EN_DONotClosedStatus, EN_DOClosedStatus,EN_CREATEDStatus) ORDER BY RS_Desc"
        da.Fill(ds, "DOStatus")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("DOStatus").NewRow
            dr("RS_Desc") = String.Empty
            ds.Tables("DOStatus").Rows.InsertAt(dr, 0)
            ds.Tables("DOStatus").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Returns up to four ReturnStatus entries in a table named "InvStatus", sorted by description
    ''' like the other status lists.
    ''' </summary>
    Public Shared Function LookupInvStatus(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT RS_PK, RS_Status, RS_Desc FROM ReturnStatus WHERE RS_CP_FK  = " & CompanyID _
                & " AND RS_PK in (EN_INVNotClosedStatus, EN_INVCLOSEDStatus,EN_ClearStatus,EN_NotClearStatus) Order By RS_Desc"
        da.Fill(ds, "InvStatus")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("InvStatus").NewRow
            dr("RS_Desc") = String.Empty
            ds.Tables("InvStatus").Rows.InsertAt(dr, 0)
            ds.Tables("InvStatus").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Returns up to four ReturnStatus entries in a table named "POStatus", including the
    ''' EN_CREATEDStatus entry shared with LookupDOStatus.
    ''' </summary>
    Public Shared Function LookupPOStatus(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT RS_PK, RS_Status, RS_Desc FROM ReturnStatus WHERE RS_CP_FK  = " & CompanyID _
                & " AND RS_PK in (EN_OutstandingStatus, EN_OVERStatus,EN_CREATEDStatus,EN_CLOSEDStatus) ORDER BY RS_Desc"
        da.Fill(ds, "POStatus")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("POStatus").NewRow
            dr("RS_Desc") = String.Empty
            ds.Tables("POStatus").Rows.InsertAt(dr, 0)
            ds.Tables("POStatus").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Returns up to five ReturnStatus entries in a table named "GRStatus". Its IN list differs
    ''' from the one in LookupGRejectStatus, though the table name is the same.
    ''' </summary>
    Public Shared Function LookupGRStatus(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT RS_PK, RS_Status, RS_Desc FROM ReturnStatus WHERE RS_CP_FK  = " & CompanyID _
        & " AND RS_PK in (EN_GROssStatus,EN_GROSSGoodStatus, EN_GRFineStatus,EN_GRFineGoodStatus,EN_GROutstandingStatus) ORDER BY RS_Desc"
        da.Fill(ds, "GRStatus")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("GRStatus").NewRow
            dr("RS_Desc") = String.Empty
            ds.Tables("GRStatus").Rows.InsertAt(dr, 0)
            ds.Tables("GRStatus").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function
    ''' <summary>
    ''' Returns up to three ReturnStatus entries in a table named "PStatus".
    ''' </summary>
    Public Shared Function LookupProductStatus(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal AddEmptyRow As Boolean) As DataSet
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter

        da.SelectCommand = New SqlClient.SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT RS_PK, RS_Status, RS_Desc FROM ReturnStatus WHERE RS_CP_FK  = " & CompanyID _
                & " AND RS_PK in (EN_ReweightStatus, EN_AdjustmentStatus,EN_DisposalStatus) ORDER BY RS_Desc"
        da.Fill(ds, "PStatus")

        If AddEmptyRow = True Then
            Dim dr As DataRow
            dr = ds.Tables("PStatus").NewRow
            dr("RS_Desc") = String.Empty
            ds.Tables("PStatus").Rows.InsertAt(dr, 0)
            ds.Tables("PStatus").AcceptChanges()
        End If

        da.Dispose()
        Return ds
    End Function

    ''' <summary>
    ''' Finds one product by code for a company and returns its full row, or Nothing when no row
    ''' matches. Unlike the list functions, it opens and closes the connection itself through
    ''' DBsetting.
    ''' </summary>
    Public Shared Function LookupItem(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal ItemCode As String, ByVal ActiveRecord As Boolean) As DataRow
        ' OpenDB runs before the Try, so CloseDB in the Finally block runs only if opening the
        ' connection succeeded.
        dbconn.OpenDB()
        Try
        Dim tmpds As New DataSet
        Dim tmpdr As DataRow = Nothing

        Dim tmpda As New SqlClient.SqlDataAdapter

        tmpda.SelectCommand = New SqlClient.SqlCommand
        tmpda.SelectCommand.Connection = dbconn.DBConnection
        tmpda.SelectCommand.CommandType = CommandType.Text
        ' When ActiveRecord is True, the query also requires PRO_Sts = 3. Otherwise a product
        ' matches whatever its status.
        If ActiveRecord = True Then
            ' ItemCode is upper-cased before it goes through FixQuote, so an entry like "ab1" is
            ' looked up as "AB1".
            tmpda.SelectCommand.CommandText = "SELECT * FROM Product WHERE PRO_CP_FK  = " & CompanyID _
                        & " AND PRO_Code = '" & FixQuote(ItemCode.ToUpper) & "' AND PRO_Sts = 3"
        Else
            tmpda.SelectCommand.CommandText = "SELECT * FROM Product WHERE PRO_CP_FK  = " & CompanyID _
                        & " AND PRO_Code = '" & FixQuote(ItemCode.ToUpper) & "'"
        End If
        tmpda.Fill(tmpds, "Item")
        ' If several products share the code, only the first row the server returns is used,
        ' because the query has no ORDER BY.
        If tmpds.Tables.Contains("Item") AndAlso tmpds.Tables("Item").Rows.Count > 0 Then
            tmpdr = tmpds.Tables("Item").Rows(0)
        End If
        tmpda.Dispose()

        ' The returned DataRow stays attached to its table in the local DataSet, so the caller can
        ' read every Product column by name.
        Return tmpdr
        Finally
            ' CloseDB runs after the return value has been computed, and it also runs when Fill
            ' throws, so the connection opened above is never left open by this function.
            dbconn.CloseDB()
        End Try
    End Function

#End Region

End Class

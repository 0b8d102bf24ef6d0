' Provides shared lookup and count queries for the stock card screens. Most lookups follow one
' pattern: open the DBsetting connection, fill a new DataSet with one named table through a
' SqlDataAdapter, dispose the adapter, close the connection and return the DataSet. Result columns
' are aliased Column1, Column2 and so on, so a caller can bind any of these lists by the same
' column names whatever the source table. Functions with an OpenConnection flag let a caller that
' already holds the connection open skip both the open and the close. The UOM ratio and price
' helpers return one scalar with a fallback value, and the count helpers work on GlobalVar.Sync
' rather than a passed-in connection.
Imports System.Data.SqlClient


Partial Public Class Common

    ''' <summary>
    ''' Returns distinct area codes containing the keyword anywhere, with the code pattern as
    ''' Column2, sorted by code. The keyword is sent as a parameter and the wildcards are added
    ''' inside SQL, so a keyword of "KL" matches both "KL01" and "XKL2".
    ''' </summary>
    Public Shared Function LookupAreaInfobyKeyword(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal keyword As String) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        ' A blank or whitespace-only keyword returns a DataSet with no "Keyword" table at all, so
        ' callers must check Tables.Count before reading it.
        If keyword.Trim = String.Empty Then Return dsSource

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "select distinct AreaCode as Column1,cAreaCodePattern as Column2 from VW_AreaLookup where AreaCode like '%' + @keyword + '%' order by AreaCode"
        da.SelectCommand.Parameters.AddWithValue("@keyword", keyword)
        da.Fill(dsSource, "Keyword")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function
    ''' <summary>
    ''' Joins module groups to their mappings on uGroupID and filters by company, user and screen,
    ''' in iDisplayOrder order. The screen value is compared with LIKE, so a caller can pass
    ''' wildcards; the default empty string matches only rows whose cScreen is empty.
    ''' </summary>
    Public Shared Function LookupColumnLabelSetting(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal strUserID As String, Optional strScreen As String = "") As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "Select * from VW_Module Module_Group left join VW_Modulemapping Module_Mapping " & _
                                        "on Module_Group.uGroupID = Module_Mapping.uGroupID where Module_Group.Company_Code=" & CompanyID & " and ug.Users_ID= " & _
                                        "@UserID" & " and Module_Group.cScreen like " & "@Screen" & " order by Module_Group.iDisplayOrder"
        ' If(x, String.Empty) turns Nothing into an empty string, so each parameter is sent with a
        ' value instead of being left out of the command.
        da.SelectCommand.Parameters.AddWithValue("@UserID", If(strUserID, String.Empty))
        da.SelectCommand.Parameters.AddWithValue("@Screen", If(strScreen, String.Empty))
        da.Fill(dsSource, "ColumnLabelSetting")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function


    ''' <summary>
    ''' When OpenConnection is False the caller must already have dbconn open, and it is left open
    ''' afterwards, which lets this lookup run inside a larger unit of work.
    ''' </summary>
    Public Shared Function LookupStockTransferReason(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal OpenConnection As Boolean) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        If OpenConnection Then dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT reason as Column1 FROM [Transfer_Reason] WHERE PortalType = 'REASON' And Company_Code = " & CompanyID & " ORDER BY reason"
        da.Fill(dsSource, "TransReason")
        da.Dispose()
        If OpenConnection Then dbconn.CloseDB()
        Return dsSource
    End Function

    ''' <summary>
    ''' Builds one list of "ID -- Name" strings from salesmen with SalesPersonID '01' and from
    ''' supporting persons, for example "U1 -- Counter". UNION drops duplicate strings, and the
    ''' ORDER BY sorts the combined list.
    ''' </summary>
    Public Shared Function LookupOperationUser(ByRef dbconn As DBsetting, ByVal CompanyID As Integer) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT [UserID] + ' -- ' + [Description] " &
    "as Column1 FROM SalesMan s LEFT JOIN Salesman_SalesPerson sp ON " &
    "s.Company_Code = sp.Company_Code AND s.SalesManID = sp.SalesManID " &
    "WHERE s.Company_Code = " & CompanyID & " AND sp.SalesPersonID = '01' " &
    "UNION SELECT Supporting_Person_ID + ' -- ' + Supporting_Person_Name as Column1 " &
    "FROM Salesman_SupportingPerson ss LEFT JOIN Salesman_SalesPerson sp ON ss.Company_Code = sp.Company_Code AND ss.Salesman_ID = sp.SalesmanID " &
    "WHERE ss.Company_Code = " & CompanyID & " ORDER BY Column1"
        da.Fill(dsSource, "Users")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function
    ''' <summary>
    ''' Returns one row per distinct debtor, address area and billing salesman combination, so a
    ''' debtor with addresses in two areas appears twice. Because of the left joins, Column3 to
    ''' Column5 are null when no address, area or salesman row matches.
    ''' </summary>
    Public Shared Function LookupDebtor(ByRef dbconn As DBsetting, ByVal CompanyID As Integer) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT DISTINCT [Debtor_name] as Column1,d.Debtor_code as Column2,da.Area_Code as Column3,a.Area_Name as Column4,bs.Salesman_Name as Column5 " & _
                                        "FROM Debtor d " & _
                                        "LEFT JOIN DebtorAddress da ON d.Debtor_Code = da.Debtor_Code AND d.Company_Code = da.Company_Code " & _
                                        "LEFT JOIN Area a ON da.Area_Code = a.Area_Code AND da.Company_Code = a.Company_Code " & _
                                        "LEFT JOIN Billing_Salesman bs on  d.Company_Code = bs.Company_Code AND d.Salesman_ID = bs.Salesman_ID "
        da.Fill(dsSource, "Debtor")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function

    ''' <summary>
    ''' ISNULL maps null payment types to '' so that null and empty values are both left out of the
    ''' distinct list.
    ''' </summary>
    Public Shared Function LookupPaymentType(ByRef dbconn As DBsetting, ByVal CompanyID As Integer) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "Select DISTINCT [PaymentType] as Column1 FROM ITEMTRAND_BANKENTRY " & _
                                        "WHERE ISNULL([PaymentType],'') <> '' ORDER BY  [PaymentType] "
        da.Fill(dsSource, "PayType")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function
    ''' <summary>
    ''' Only banks that appear on at least one check-issue row are listed, matched on company and on
    ''' Bank_Code against BankAcc. DISTINCT collapses a bank with many checks into one row.
    ''' </summary>
    Public Shared Function LookupBankName(ByRef dbconn As DBsetting, ByVal CompanyID As Integer) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "Select DISTINCT b.Bank_Name as Column1 FROM Bank as b " &
                            "inner join ITEMTRAND_CheckIssue AS IC ON (b.Company_Code = IC.Company_Code) " &
                            "AND (b.Bank_Code = IC.BankAcc)" &
                            " ORDER BY b.Bank_name"
        da.Fill(dsSource, "BankName")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function
    ''' <summary>
    ''' The first SELECT adds a single-space row so the list offers a blank choice. UNION removes
    ''' any duplicate payment type, and the ORDER BY applies to the combined result.
    ''' </summary>
    Public Shared Function LookupPayType(ByRef dbconn As DBsetting, ByVal CompanyID As Integer) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT ' ' as Column1 " & _
                                       "UNION SELECT DISTINCT PaymentType as Column1 FROM Debtor_VoucherPayment " & _
                                       "WHERE Company_Code = " & CompanyID & " AND ISNULL(PaymentType,'') != '' ORDER BY Column1"
        da.Fill(dsSource, "PayType")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function

    ''' <summary>
    ''' Unlike the other lookups, the credit card names come back under the column name Bank_Code in
    ''' a table named "Bank", so bindings must use those names.
    ''' </summary>
    Public Shared Function LookupBkName(ByRef dbconn As DBsetting, ByVal CompanyID As Integer) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT CREDIT_CARD_NAME as Bank_Code FROM  Bank_Credit_Card WHERE Company_Code = " & CompanyID _
                                            & "ORDER BY CREDIT_CARD_NAME "
        da.Fill(dsSource, "Bank")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function

    ''' <summary>
    ''' The result table is named "Debtor", so callers read creditors under that table name. Column3
    ''' and Column4 come from Area and are null when the creditor has no matching address or area.
    ''' </summary>
    Public Shared Function LookupCreditor(ByRef dbconn As DBsetting, ByVal CompanyID As Integer) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT DISTINCT [Creditor_name] as Column1,c.Creditor_code as Column2,a.Area_Code as Column3,a.Area_Name as Column4 " & _
                                "FROM Creditor c " & _
                                "LEFT JOIN CreditorAddress ca ON c.Creditor_Code = ca.Creditor_Code AND c.Company_Code = ca.Company_Code " & _
                                "LEFT JOIN Area a ON ca.Area_Code = a.Area_Code AND ca.Company_Code = a.Company_Code "
        da.Fill(dsSource, "Debtor")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function

    ''' <summary>
    ''' Driver names are the distinct non-null TemplateConst1 values stored on printed invoices.
    ''' Empty strings are not excluded.
    ''' </summary>
    Public Shared Function LookupDriverName(ByRef dbconn As DBsetting, ByVal CompanyID As Integer) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT DISTINCT TemplateConst1 as Column1 FROM InvoicePrint where TemplateConst1 is not null order by TemplateConst1"
        da.Fill(dsSource, "DriverName")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function

    ''' <summary>
    ''' Truck numbers are the distinct non-null TemplateConst2 values from InvoicePrint, sorted,
    ''' with the same handling of empty strings as the driver list.
    ''' </summary>
    Public Shared Function LookupTruckNo(ByRef dbconn As DBsetting, ByVal CompanyID As Integer) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT DISTINCT TemplateConst2 as Column1 FROM InvoicePrint where TemplateConst2 is not null order by TemplateConst2"
        da.Fill(dsSource, "TruckNo")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function

    ''' <summary>
    ''' The first row is a fixed placeholder with 0 in Column1 and '' in Column3. Ordering by
    ''' Column3 puts it ahead of the supplier rows, because the != '' filter leaves only non-empty
    ''' location codes there. The != '' tests also drop rows whose name or location code is NULL.
    ''' </summary>
    Public Shared Function LookupReason(ByRef dbconn As DBsetting, ByVal CompanyID As Integer) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT  0 as Column1,'N0 Reason Code' as Column2,'' as Column3,'' as Column4 " & _
                                       " UNION " & _
                                       " SELECT  p.Supplier_Location_Code as Column1, s.Supplier_Name as Column2, " & _
                                       "p.Supplier_Location_Code as Column3,p.Supplier_Location_Name as Column4 " & _
                                       " FROM Purchasing_Supplier s " & _
                                       "LEFT JOIN Purchasing_Supplier_Location p ON p.Company_Code = s.Company_Code AND p.Supplier_code = s.Supplier_code " & _
                                       "where s.Supplier_Name !='' And p.Supplier_Location_Code !='' order by Column3"
        da.Fill(dsSource, "Reason")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function

    ''' <summary>
    ''' Returns the Dividend that converts an item from UOMFrom to UOMTO for the company, or 1 when
    ''' there is no usable ratio.
    ''' </summary>
    Public Shared Function GetItemPickingUOMRatio(ByRef dbconn As DBsetting, ByVal ItemID As String, ByVal UOMFrom As String, ByVal UOMTO As String, ByVal CompanyID As Integer, Optional ByVal OpenConnection As Boolean = True) As Double
        ' The result is preset to 1 so that an exception in the query still returns a neutral
        ' ratio that callers can multiply or divide by.
        GetItemPickingUOMRatio = 1
        Try
            If OpenConnection Then dbconn.OpenDB()
            Using cmd As SqlCommand = New SqlCommand
                cmd.Connection = dbconn.DBConnection
                cmd.CommandTimeout = GlobalVar.vTimeOut
                cmd.CommandText = "SELECT Dividend FROM ItemUOMBarcode " &
                                    "WHERE ItemUOMBarcode.Item_Code = '" & ItemID.Clean & "'" &
                                    " AND ItemUOMBarcode.UOM_Code1 = '" & UOMFrom.Clean & "'" &
                                    " AND ItemUOMBarcode.UOM_Code2 = '" & UOMTO.Clean & "'" &
                                    " AND ItemUOMBarcode.Company_Code = " & CompanyID

                ' When the first execution converts to 0 the result is 1. Otherwise the query runs
                ' a second time and that value is returned, so a Dividend of 12 returns 12.
                GetItemPickingUOMRatio = GetDouble(IIf(GetDouble(cmd.ExecuteScalar) = 0, 1, GetDouble(cmd.ExecuteScalar)))
            End Using
        Catch ex As Exception
            ' Errors are shown to the user in a message box and swallowed, so the caller receives
            ' 1 rather than an exception.
            MsgBox(ex.Message)
        Finally
            ' The connection is closed only when this call opened it, so a caller passing False
            ' keeps its open connection.
            If OpenConnection Then dbconn.CloseDB()
        End Try
    End Function

    ''' <summary>
    ''' Does the same lookup as GetItemPickingUOMRatio but on a raw SqlConnection, opening it only
    ''' when the flag is set and it is not already open.
    ''' </summary>
    Public Shared Function GetItemUOMRatio(ByRef sqlconn As SqlClient.SqlConnection, ByVal ItemCode As String, ByVal UOMFrom As String, ByVal UOMTO As String, ByVal CompanyID As Integer, Optional ByVal OpenConnection As Boolean = True) As Double
        GetItemUOMRatio = 1
        Try
            If OpenConnection Then
                If sqlconn.State <> ConnectionState.Open Then sqlconn.Open()
            End If
            Using cmd As SqlCommand = New SqlCommand
                cmd.Connection = sqlconn
                cmd.CommandTimeout = GlobalVar.vTimeOut
                cmd.CommandText = "SELECT Dividend FROM ItemUOMBarcode " & _
                                    "WHERE ItemUOMBarcode.Item_Code = '" & ItemCode.Clean & "'" & _
                                    " AND ItemUOMBarcode.UOM_Code1 = '" & UOMFrom.Clean & "'" & _
                                    " AND ItemUOMBarcode.UOM_Code2 = '" & UOMTO.Clean & "'" & _
                                    " AND ItemUOMBarcode.Company_Code = " & CompanyID

                GetItemUOMRatio = GetDouble(IIf(GetDouble(cmd.ExecuteScalar) = 0, 1, GetDouble(cmd.ExecuteScalar)))
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' With OpenConnection True the connection is closed here even if it was already open
            ' before the call.
            If OpenConnection Then sqlconn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Maps PriceScheme 0 to 10 onto Customer_Price1 to Customer_Price11, so scheme 3 reads
    ''' Item.Customer_Price4. Any other scheme leaves the field empty, skips the query and returns
    ''' 0.
    ''' </summary>
    Public Shared Function GetItemUOMPrice(ByRef dbSet As DBsetting, ByVal ItemCode As String, ByVal UOM As String, ByVal CompanyID As Integer, ByVal PriceScheme As Integer) As Double
        Dim cmd As New SqlCommand
        dbSet.OpenDB()
        cmd.Connection = dbSet.DBConnection

        Dim stPriceField As String = String.Empty

        GetItemUOMPrice = 0.0

        Select Case PriceScheme
            Case 0 : stPriceField = "Item.Customer_Price1"
            Case 1 : stPriceField = "Item.Customer_Price2"
            Case 2 : stPriceField = "Item.Customer_Price3"
            Case 3 : stPriceField = "Item.Customer_Price4"
            Case 4 : stPriceField = "Item.Customer_Price5"
            Case 5 : stPriceField = "Item.Customer_Price6"
            Case 6 : stPriceField = "Item.Customer_Price7"
            Case 7 : stPriceField = "Item.Customer_Price8"
            Case 8 : stPriceField = "Item.Customer_Price9"
            Case 9 : stPriceField = "Item.Customer_Price10"
            Case 10 : stPriceField = "Item.Customer_Price11"
        End Select

        If (stPriceField.Trim <> String.Empty) Then
            ' The price column name is concatenated into the SQL text, and it can only be one of
            ' the eleven fixed names above. The UOM goes in as a parameter, upper-cased and
            ' trimmed first.
            cmd.CommandText = "SELECT " & stPriceField & " " & _
                                "FROM ItemUOMBarcode, Item " & _
                                "WHERE ItemUOMBarcode.Item_Code = '" & ItemCode.Clean & "' " & _
                                "AND ItemUOMBarcode.UOM_Code1 = " & "@UOM" & " " & _
                                "AND ItemUOMBarcode.Company_Code = " & CompanyID
            cmd.Parameters.AddWithValue("@UOM", UOM.ToUpper.Trim)

            Dim objReturnValue As Object = cmd.ExecuteScalar
            ' The price is taken only when the scalar is a non-null Double. Nothing, DBNull or any
            ' other type leaves the result at 0.
            If objReturnValue IsNot Nothing And Convert.IsDBNull(objReturnValue) = False AndAlso TypeOf objReturnValue Is Double Then
                GetItemUOMPrice = Double.Parse(objReturnValue.ToString)
            End If
        End If

        cmd.Dispose()
        dbSet.CloseDB()
    End Function

    ''' <summary>
    ''' The inner query unions a NULL row with sort_o 1 and the Priority codes with sort_o 2, so a
    ''' blank entry always comes first. Column1 is UC2, while Column2 and Column3 both carry UC1.
    ''' Within the codes no order is set beyond sort_o.
    ''' </summary>
    Public Shared Function LookupPriority(ByRef dbconn As DBsetting, ByVal CompanyID As Integer) As DataSet
        Dim dsSource As New DataSet
        Dim da As New SqlDataAdapter
        dbconn.OpenDB()
        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "SELECT inner_uc AS Column1, outer_uc AS Column2, outer_uc AS Column3 FROM (SELECT NULL AS outer_uc, NULL AS inner_uc, 1 AS sort_o UNION SELECT UC1, UC2, 2 FROM UNICODE WHERE Description='Priority') a ORDER BY sort_o"
        da.Fill(dsSource, "Priority")
        da.Dispose()
        dbconn.CloseDB()
        Return dsSource
    End Function

    ''' <summary>
    ''' Counts all racks, or only those whose code equals RackName, on the shared GlobalVar.Sync
    ''' connection. It returns 0 when nothing matches.
    ''' </summary>
    Public Shared Function GetLocationCount(Optional ByVal RackName As String = "") As Integer
        Dim SqlCmd As New SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim stSQL As String

        stSQL = "SELECT COUNT([Rack_Code]) FROM Rack "
        ' The WHERE clause is added only for a non-empty name, and the name is bound later as the
        ' @RackName parameter.
        If RackName <> "" Then stSQL += " WHERE " & "[Rack_Code]=" & "@RackName"

        GlobalVar.Sync.OpenDB()
        SqlCmd.Connection = GlobalVar.Sync.DBConnection
        SqlCmd.CommandType = CommandType.Text
        SqlCmd.CommandText = stSQL
        If RackName <> "" Then SqlCmd.Parameters.AddWithValue("@RackName", RackName.Trim)
        rd = SqlCmd.ExecuteReader
        rd.Read()
        ' COUNT always yields exactly one row, so one Read followed by GetInt32(0) is enough.
        GetLocationCount = rd.GetInt32(0)
        rd.Close()
        SqlCmd.Dispose()
        GlobalVar.Sync.CloseDB()
    End Function

    ''' <summary>
    ''' Counts the company's items whose Non_Stock is 'False'. With ForLimitPurpose it also requires
    ''' Normal_Stock = 'False', so the count can only stay the same or drop. CompanyID defaults to
    ''' 1.
    ''' </summary>
    Public Shared Function GetItemCount(Optional ByVal CompanyID As Integer = 1, Optional ByVal ForLimitPurpose As Boolean = False) As Integer
        Dim SqlCmd As New SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        ' The optional Normal_Stock filter is spliced in by IIf, and ToString turns its Object
        ' result back into a string for concatenation.
        Dim stSQL As String = "SELECT COUNT([Item_Code]) FROM Item " &
                                "WHERE Company_Code = " & CompanyID & " " &
                                IIf(ForLimitPurpose = True, "AND Normal_Stock = 'False'", "").ToString &
                                "AND Non_Stock = 'False' "

        GlobalVar.Sync.OpenDB()
        SqlCmd.Connection = GlobalVar.Sync.DBConnection
        SqlCmd.CommandType = CommandType.Text
        SqlCmd.CommandText = stSQL
        rd = SqlCmd.ExecuteReader
        rd.Read()
        GetItemCount = rd.GetInt32(0)
        rd.Close()
        SqlCmd.Dispose()
        GlobalVar.Sync.CloseDB()
    End Function

    ''' <summary>
    ''' Counts debtor codes for the company on GlobalVar.Sync and reads the single count value with
    ''' the same reader pattern as the other count helpers. CompanyID defaults to 1.
    ''' </summary>
    Public Shared Function GetCustomerCount(Optional ByVal CompanyID As Integer = 1) As Integer
        Dim SqlCmd As New SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim stSQL As String = "SELECT COUNT(Debtor_Code) FROM Debtor WHERE Company_Code = " & CompanyID & " AND Debtor_Code "

        GlobalVar.Sync.OpenDB()
        SqlCmd.Connection = GlobalVar.Sync.DBConnection
        SqlCmd.CommandType = CommandType.Text
        SqlCmd.CommandText = stSQL
        rd = SqlCmd.ExecuteReader
        rd.Read()
        GetCustomerCount = rd.GetInt32(0)
        rd.Close()
        SqlCmd.Dispose()
        GlobalVar.Sync.CloseDB()
    End Function

End Class

' Reads reference data from SQL Server into ADO.NET DataSets, or into a single DataRow for the
' shipping method and unit of measure code lookups. The data covers tax schemes, shipping terms
' and methods, customers, item groups and categories, units of measure and item packages. Every
' method follows the same sequence: open the connection held by the DBsetting, point a text
' SqlCommand at it, fill a DataSet table, dispose the adapter and close the connection. Source
' tables come from the shared tb... values and result table names from the shared str... values,
' so callers read results back under the same str... name. List methods filter by company and
' often by the active flag, while detail methods match one code through a SQL parameter.
Imports RAFramework.eStockCard.GlobalVariable
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports RAFramework.DBUtil
Imports RAFramework.BusinessLogic

Partial Public Class Common
    ''' <summary>
    ''' Lookup for Tax Scheme
    ''' </summary>
    ''' <param name="DBSet"></param>
    ''' <param name="Value">Search key</param>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Shared Function LookupTaxSchemeDetail(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal Value As String) As DataSet

        ' Looks up a tax scheme by its code and returns every matching row in the strTaxScheme
        ' table, ordered by tax_scheme_id.
        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        ' The DataSet is filled while the connection is open, then holds the rows in memory, so it
        ' stays usable after CloseDB below.
        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        SQLstr = "SELECT tax_scheme_id, tax_scheme_code, tax_scheme_desc, active, created_date, created_by, updated_date, updated_by, company_id FROM " & tbTaxScheme & _
                " WHERE tax_scheme_code = @tax_scheme_code" & _
                " ORDER BY tax_scheme_id ASC"
        da.SelectCommand.CommandText = SQLstr
        da.SelectCommand.Parameters.AddWithValue("@tax_scheme_code", Value)
        ' When no scheme has this code, Fill still adds the strTaxScheme table, but with zero
        ' rows, so callers must check Rows.Count rather than the table's presence.
        da.Fill(ds, strTaxScheme)
        da.Dispose()

        DBSet.CloseDB()

        Return ds

    End Function

    ''' <summary>
    '''  Lookup Shipping Term
    ''' </summary>
    ''' <param name="DBSet"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function LookupShippingTerm(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal OnlyVoidRecord As Boolean = False) As DataSet

        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' With the default False, only rows with active = 1 are returned; True drops the active
        ' filter so active and inactive terms both come back. Code and description are also
        ' aliased as Code and [Desc] for list controls that bind to those names, and DESC is
        ' bracketed because it is a SQL keyword.
        If OnlyVoidRecord = False Then
            ' CompanyID is an Integer, so it is concatenated as plain digits; company 5 gives
            ' "WHERE active = 1 AND company_id = 5".
            SQLstr = "SELECT shipping_term_id, shipping_term_code, shipping_term_desc, active, created_date, created_by, updated_date, updated_by, company_id, shipping_term_code AS Code, shipping_term_desc AS [Desc] FROM " & tbShippingTerm & _
                        " WHERE active = 1 AND company_id = " & CompanyID & " ORDER BY shipping_term_code ASC"
            da.SelectCommand.CommandText = SQLstr
            da.Fill(ds, strShippingTerm)
        Else
            SQLstr = "SELECT shipping_term_id, shipping_term_code, shipping_term_desc, active, created_date, created_by, updated_date, updated_by, company_id, shipping_term_code AS Code, shipping_term_desc AS [Desc] FROM " & tbShippingTerm & _
                " WHERE company_id = " & CompanyID & " ORDER BY shipping_term_code ASC"
            da.SelectCommand.CommandText = SQLstr
            da.Fill(ds, strShippingTerm)
        End If

        da.Dispose()

        DBSet.CloseDB()

        Return ds

    End Function

    Public Shared Function LookupShippingTermDetail(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal Value As String) As DataSet

        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        SQLstr = "SELECT shipping_term_id, shipping_term_code, shipping_term_desc, active, created_date, created_by, updated_date, updated_by, company_id FROM " & tbShippingTerm & _
                " WHERE shipping_term_code = @shipping_term_code" & _
                " ORDER BY shipping_term_code ASC"
        da.SelectCommand.CommandText = SQLstr
        da.SelectCommand.Parameters.AddWithValue("@shipping_term_code", Value)
        da.Fill(ds, strShippingTerm)
        da.Dispose()

        DBSet.CloseDB()

        Return ds

    End Function

    ''' <summary>
    ''' Lookup Shipping Method
    ''' </summary>
    ''' <param name="dbconn"></param>
    ''' <param name="ShippingMethodCode"></param>
    ''' <param name="ActiveRecord"></param>
    ''' <returns>DataRow</returns>
    ''' <remarks></remarks>
    Public Shared Function LookupShippingMethod(ByRef dbconn As DBsetting, ByVal CompanyID As Integer, ByVal ShippingMethodCode As String, ByVal ActiveRecord As Boolean) As DataRow

        ' Returns the first shipping method of the company with this code, or Nothing when none
        ' matches. With ActiveRecord True, inactive methods are skipped.
        dbconn.OpenDB()

        Dim ds As New DataSet
        Dim dr As DataRow = Nothing
        Dim da As New SqlDataAdapter

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = dbconn.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        If ActiveRecord Then
            da.SelectCommand.CommandText = _
                   "Select * from " & tbShippingMethod & _
                                                " Where company_id=" & CompanyID & " AND active=1 AND shipping_method_code=@shipping_method_code"
        Else
            da.SelectCommand.CommandText = _
                   "Select * from " & tbShippingMethod & _
                                                " Where company_id=" & CompanyID & " AND shipping_method_code=@shipping_method_code"
        End If
        ' The code is upper-cased before binding, so a lookup of "air" is sent as "AIR".
        ' ShippingMethodCode must not be Nothing, because ToUpper is called on it.
        da.SelectCommand.Parameters.AddWithValue("@shipping_method_code", ShippingMethodCode.ToUpper)

        da.Fill(ds, strShippingMethod)

        ' Both checks are needed before indexing Rows(0), which would throw on an empty table. The
        ' row returned still belongs to the filled DataSet's table.
        If ds.Tables.Contains(strShippingMethod) AndAlso ds.Tables(strShippingMethod).Rows.Count > 0 Then
            dr = ds.Tables(strShippingMethod).Rows(0)
        End If

        da.Dispose()
        dbconn.CloseDB()

        Return dr

    End Function

    ''' <summary>
    ''' This overload is chosen when no code string is passed. It returns the company's shipping
    ''' methods in the strShippingMethod table ordered by code: active ones by default, or all of
    ''' them when OnlyVoidRecord is True.
    ''' </summary>
    Public Shared Function LookupShippingMethod(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal OnlyVoidRecord As Boolean = False) As DataSet

        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        If OnlyVoidRecord = False Then
            SQLstr = "SELECT shipping_method_id, shipping_method_code, shipping_method_desc, active, created_date, created_by, updated_date, updated_by, company_id, shipping_method_code AS Code, shipping_method_desc AS [Desc] FROM " & tbShippingMethod & _
                        " WHERE active = 1 AND company_id = " & CompanyID & " ORDER BY shipping_method_code ASC"
            da.SelectCommand.CommandText = SQLstr
            da.Fill(ds, strShippingMethod)
        Else
            SQLstr = "SELECT shipping_method_id, shipping_method_code, shipping_method_desc, active, created_date, created_by, updated_date, updated_by, company_id, shipping_method_code AS Code, shipping_method_desc AS [Desc] FROM " & tbShippingMethod & _
                " WHERE company_id = " & CompanyID & " ORDER BY shipping_method_code ASC"
            da.SelectCommand.CommandText = SQLstr
            da.Fill(ds, strShippingMethod)
        End If

        da.Dispose()

        DBSet.CloseDB()

        Return ds

    End Function

    ''' <summary>
    ''' Unlike the shipping lists, True here returns only inactive customers (active = 0) instead of
    ''' all customers. The default False returns only active ones, both ordered by customer_code.
    ''' </summary>
    Public Shared Function LookupCustomer(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal OnlyVoidRecord As Boolean = False) As DataSet

        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        If OnlyVoidRecord = False Then
            SQLstr = "SELECT customer_id, customer_code, customer_name, tax_identity_no, tax_reg_no, identity_card_type, identity_card_no, " & _
                        "passport_no, brn, sst_reg_date, tax_reg_date, contact_person, address_id, phone_no_1_contact, phone_no_2_contact, fax_no_1_contact, " & _
                        "fax_no_2_contact, email, address_id_delivery1, phone_no_1_delivery1, phone_no_2_delivery1, fax_no_1_delivery1, fax_no_2_delivery1, email_delivery1, " & _
                        "address_id_delivery2, phone_no_1_delivery2, phone_no_2_delivery2, fax_no_1_delivery2, fax_no_2_delivery2, email_delivery2, future_date, active, purchaser_bussiness_entity, " & _
                        "created_date, created_by, updated_date, updated_by FROM " & tbCustomer & _
                        " WHERE active = 1 AND company_id = " & CompanyID & " ORDER BY customer_code ASC"
            da.SelectCommand.CommandText = SQLstr
            da.Fill(ds, strCustomer)
        Else
            SQLstr = "SELECT customer_id, customer_code, customer_name, tax_identity_no, tax_reg_no, identity_card_type, identity_card_no, " & _
                        "passport_no, brn, sst_reg_date, tax_reg_date, contact_person, address_id, phone_no_1_contact, phone_no_2_contact, fax_no_1_contact, " & _
                        "fax_no_2_contact, email, address_id_delivery1, phone_no_1_delivery1, phone_no_2_delivery1, fax_no_1_delivery1, fax_no_2_delivery1, email_delivery1, " & _
                        "address_id_delivery2, phone_no_1_delivery2, phone_no_2_delivery2, fax_no_1_delivery2, fax_no_2_delivery2, email_delivery2, future_date, active, purchaser_bussiness_entity, " & _
                        "created_date, created_by, updated_date, updated_by FROM " & tbCustomer & _
                        " WHERE active = 0 AND company_id = " & CompanyID & " ORDER BY customer_code ASC"
            da.SelectCommand.CommandText = SQLstr
            da.Fill(ds, strCustomer)
        End If

        da.Dispose()

        DBSet.CloseDB()

        Return ds

    End Function

    ''' <summary>
    ''' This overload looks up one customer by code and takes the company as a String. It returns
    ''' the columns of the list overload, plus any extra select text supplied by clsCustomInfoOp.
    ''' </summary>
    Public Shared Function LookupCustomer(ByRef DBSet As DBsetting, ByRef CompanyID As String, ByVal Customer_Code As String) As DataSet

        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        Dim cInfoOp As New clsCustomInfoOp

        ' The three calls on cInfoOp run in this order before the query is built. The string from
        ' GetColStrSub is spliced between customer_name and the comma before tax_identity_no, so
        ' it must form valid SQL there, for example be empty or be a comma-led list of extra
        ' columns.
        cInfoOp.RestoreCustomLName("Customer")
        cInfoOp.ReserveColStrSub()
        Dim custom_subst As String = cInfoOp.GetColStrSub

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        SQLstr = "SELECT customer_id, customer_code, customer_name " & custom_subst & ", tax_identity_no, tax_reg_no, identity_card_type, identity_card_no, " & _
                        "passport_no, brn, sst_reg_date, tax_reg_date, contact_person, address_id, phone_no_1_contact, phone_no_2_contact, fax_no_1_contact, " & _
                        "fax_no_2_contact, email, address_id_delivery1, phone_no_1_delivery1, phone_no_2_delivery1, fax_no_1_delivery1, fax_no_2_delivery1, email_delivery1, " & _
                        "address_id_delivery2, phone_no_1_delivery2, phone_no_2_delivery2, fax_no_1_delivery2, fax_no_2_delivery2, email_delivery2, future_date, active, purchaser_bussiness_entity, " & _
                        "created_date, created_by, updated_date, updated_by FROM " & tbCustomer & _
                        " WHERE company_id = @company_id AND customer_code = @customer_code"
        da.SelectCommand.CommandText = SQLstr
        ' Because CompanyID is a String in this overload, AddWithValue sends it as text and the
        ' server converts it for the comparison with company_id.
        da.SelectCommand.Parameters.AddWithValue("@company_id", CompanyID)
        da.SelectCommand.Parameters.AddWithValue("@customer_code", Customer_Code)
        da.Fill(ds, strCustomer)

        da.Dispose()

        DBSet.CloseDB()

        Return ds

    End Function

    ''' <summary>
    ''' Fills two tables from one adapter and connection: the customer row(s) into strCustomer, then
    ''' that customer's contacts into strCustomerContact. CustomerID 12 gives "WHERE customer_id =
    ''' 12" for both queries. No DataRelation is added between the two tables.
    ''' </summary>
    Public Shared Function LookupCustomerDetail(ByRef DBSet As DBsetting, ByVal CustomerID As Integer) As DataSet

        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        SQLstr = "SELECT * FROM " & tbCustomer & " WHERE customer_id = " & CustomerID
        da.SelectCommand.CommandText = SQLstr
        da.Fill(ds, strCustomer)

        ' Reassigning CommandText reuses the same SqlCommand for the second Fill, so the
        ' connection stays open between the two queries.
        SQLstr = "SELECT * FROM " & tbCustomerContact & " WHERE customer_id = " & CustomerID
        da.SelectCommand.CommandText = SQLstr
        da.Fill(ds, strCustomerContact)

        da.Dispose()

        DBSet.CloseDB()

        Return ds
    End Function

    ''' <summary>
    ''' Lookup Item Group
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function LookupItemGroup(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal ActiveRecord As Boolean = True) As DataSet

        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text


        ' ActiveRecord defaults to True, which restricts the list to active = 1. Passing False
        ' returns every group of the company, still ordered by item_group_code.
        If Not ActiveRecord Then
            da.SelectCommand.CommandText = "Select * from " & tbItemGroup & " WHERE company_id = " & CompanyID & " ORDER BY item_group_code ASC"
            da.Fill(ds, strItemGroup)
        Else
            da.SelectCommand.CommandText = "Select * from " & tbItemGroup & " WHERE active = 1 AND company_id = " & CompanyID & " ORDER BY item_group_code ASC"
            da.Fill(ds, strItemGroup)
        End If

        da.Dispose()

        DBSet.CloseDB()

        Return ds

    End Function

    Public Shared Function LookupItemGroupDetail(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal Value As String) As DataSet

        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' The active = 1 condition is always applied here, so the code of an inactive group yields
        ' an empty strItemGroup table.
        da.SelectCommand.CommandText = "Select * from " & tbItemGroup & _
                                       " Where active=1 AND company_id=" & CompanyID & _
                                        " AND item_group_code=@item_group_code"
        da.SelectCommand.Parameters.AddWithValue("@item_group_code", Value)
        da.Fill(ds, strItemGroup)

        da.Dispose()

        DBSet.CloseDB()

        Return ds
    End Function


    ''' <summary>
    ''' Lookup Item Category
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function LookupItemCategory(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, Optional ByVal ActiveRecord As Boolean = True) As DataSet

        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text

        If ActiveRecord Then
            ' Returns all columns for the company's categories in the strItemCategory table,
            ' ordered by item_category_code.
            da.SelectCommand.CommandText = "Select * from " & tbItemCategory & " WHERE company_id = " & CompanyID & " ORDER BY item_category_code ASC"
            da.Fill(ds, strItemCategory)
        Else
            da.SelectCommand.CommandText = "Select * from " & tbItemCategory & " WHERE company_id = " & CompanyID & " ORDER BY item_category_code ASC"
            da.Fill(ds, strItemCategory)
        End If

        da.Dispose()

        DBSet.CloseDB()

        Return ds

    End Function

    Public Shared Function LookupItemCategoryDetail(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal Value As String) As DataSet

        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        ' No active condition is applied, so this finds a category by code whether or not it is
        ' active, unlike LookupItemGroupDetail.
        da.SelectCommand.CommandText = "Select * from " & tbItemCategory & _
                                       " Where company_id=" & CompanyID & _
                                    " AND item_category_code=@item_category_code"
        da.SelectCommand.Parameters.AddWithValue("@item_category_code", Value)
        da.Fill(ds, strItemCategory)

        da.Dispose()

        DBSet.CloseDB()

        Return ds

    End Function

    ''' <summary>
    ''' Lookup UOM
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function LookupUOM(ByRef DBSet As DBsetting, ByVal CompanyID As Integer, ByVal UOM As String, ByVal ActiveRecord As Boolean) As DataRow

        ' Returns the first unit of measure of the company with this code, or Nothing when none
        ' matches.
        Dim ds As New DataSet
        Dim dr As DataRow = Nothing
        Dim da As New SqlDataAdapter

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        If ActiveRecord Then
            da.SelectCommand.CommandText = "Select * from " & tbUOM & _
                                                " Where company_id=" & CompanyID & " AND active=1 AND UOM_code=@uom_code"
        Else
            da.SelectCommand.CommandText = "Select * from " & tbUOM & _
                                                " Where company_id=" & CompanyID & " AND UOM_code=@uom_code"
        End If
        ' The code is trimmed and upper-cased before binding, so " kg " is searched as "KG". UOM
        ' must not be Nothing.
        da.SelectCommand.Parameters.AddWithValue("@uom_code", UOM.ToUpper.Trim)

        da.Fill(ds, strUOM)

        If ds.Tables.Contains(strUOM) AndAlso ds.Tables(strUOM).Rows.Count > 0 Then
            dr = ds.Tables(strUOM).Rows(0)
        End If

        da.Dispose()
        DBSet.CloseDB()

        Return dr

    End Function

    ''' <summary>
    ''' With only the connection and company, this overload is chosen and returns every active unit
    ''' of the company ordered by UOM_code. The company id is sent as a text parameter.
    ''' </summary>
    Public Shared Function LookupUOM(ByRef DBSet As DBsetting, ByRef CompanyID As String) As DataSet

        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        da.SelectCommand.CommandText = "Select * from " & tbUOM & " WHERE active = 1 AND company_id = @company_id ORDER BY UOM_code ASC"
        da.SelectCommand.Parameters.AddWithValue("@company_id", CompanyID)
        da.Fill(ds, strUOM)

        da.Dispose()

        DBSet.CloseDB()

        Return ds

    End Function

    ''' <summary>
    ''' Lookup Item UOM
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function LookupItemUOM(ByRef DBSet As DBsetting, ByRef CompanyID As Integer, ByVal ItemCode As String, Optional ByVal FromUOM As Boolean = False, Optional ByVal Condition As String = Nothing) As DataSet

        ' Builds one of five queries. With FromUOM False, it returns full package rows for the
        ' item, ordered by primary_package_qty so the smallest package comes first. With FromUOM
        ' True, it returns only uom_code values from the UOM table. These are narrowed by item
        ' when ItemCode is not blank, and by excluding units whose package rows match Condition
        ' when Condition is not blank. ItemCode must not be Nothing when FromUOM is True, because
        ' Trim is called on it.
        Dim ds As New DataSet
        Dim SQLstr As String
        Dim da As New SqlDataAdapter

        DBSet.OpenDB()

        da.SelectCommand = New SqlCommand
        da.SelectCommand.Connection = DBSet.DBConnection
        da.SelectCommand.CommandType = CommandType.Text
        If FromUOM = False Then
            da.SelectCommand.CommandText = "Select * from " & tbItemPackage & " WHERE item_code = @item_code AND company_id= " & CompanyID & " Order by primary_package_qty"
            da.SelectCommand.Parameters.AddWithValue("@item_code", ItemCode)
        Else
            If Condition IsNot Nothing AndAlso Condition.Trim <> String.Empty Then
                If ItemCode.Trim <> String.Empty Then
                    ' Condition is raw SQL placed after AND, so it must be a complete predicate on
                    ' the package table. For example, item "A1", company 3 and Condition
                    ' "item_code = 'B2'" return the codes of units that A1 uses in company 3 and
                    ' that no B2 package row of company 3 uses.
                    da.SelectCommand.CommandText = "Select uom_code from " & tbUOM & " where uom_id in " & _
                        "(Select uom_id from " & tbItemPackage & _
                        " WHERE item_code = @item_code" & _
                        " AND company_id= " & CompanyID & _
                        " AND " & tbItemPackage & ".uom_id not in (Select uom_id from " & tbItemPackage & _
                        " where company_id = " & CompanyID & " AND " & Condition & "))"
                    da.SelectCommand.Parameters.AddWithValue("@item_code", ItemCode)
                Else
                    da.SelectCommand.CommandText = "Select uom_code from " & tbUOM & " where uom_id in " & _
                        "(Select uom_id from " & tbItemPackage & _
                        " WHERE company_id= " & CompanyID & _
                        " AND " & tbItemPackage & ".uom_id not in (Select uom_id from " & tbItemPackage & _
                        " where " & Condition & "))"
                End If

            Else
                If ItemCode.Trim <> String.Empty Then
                    ' Without a Condition, the outer query also filters tbUOM by company, so only
                    ' that company's unit rows supply the codes.
                    da.SelectCommand.CommandText = "Select uom_code from " & tbUOM & " where (uom_id in " & _
                        "(Select uom_id from " & tbItemPackage & _
                        " WHERE item_code = @item_code" & _
                        " AND company_id= " & CompanyID & _
                        ") AND company_id= " & CompanyID & ")"
                    da.SelectCommand.Parameters.AddWithValue("@item_code", ItemCode)
                Else
                    da.SelectCommand.CommandText = "Select uom_code from " & tbUOM & " where uom_id in " & _
                       "(Select uom_id from " & tbItemPackage & _
                       " WHERE company_id= " & CompanyID & ")"
                End If

            End If
        End If
        ' Every branch fills the table under the strItemPackage name, even though the FromUOM
        ' branches hold only uom_code. Callers therefore read the same table name in both modes.
        da.Fill(ds, strItemPackage)
        da.Dispose()

        DBSet.CloseDB()

        Return ds

    End Function

End Class

' Builds one SQL batch that updates the flavor settings, brand, packing unit, unit price row, kit
' rows, category, department and group lookups for the item code, unit of measure and company in
' UpdateInfo, then runs the batch in a single call. Lookups run one at a time on a shared
' SqlCommand and reader over the caller's connection, and each result decides whether a statement
' is appended to a text buffer. Add-info rows, read by Table_Name, Table_Column and Column_Value,
' drive most of the optional steps. The buffer mixes statements with banner lines, description
' text, break tags and an undo statement, and a regular expression strips all of those before
' execution, so statements run in the order they were appended.
Imports System.Text
Imports System.Data.SqlClient


Partial Public Class clsIN


#Region "Update ItemMaster Table (with Transaction)"
    ''' <summary>
    ''' Returns -1 when ExecuteNonQuery on the built batch returns -1, and 0 otherwise, including
    ''' when no statement was built. The connection in dbset must already be open, since every
    ''' lookup and the final batch use it. Every call before the last step is a SELECT, so an
    ''' exception from any lookup or from CDate leaves nothing written.
    ''' </summary>
    Public Function UpdateItemMasterTable(ByRef UpdateInfo As INConfirmInfo, ByRef dbset As DBsetting) As Integer
        ' Holds every statement together with its banner, description and undo markup, and is the
        ' only text that reaches the database.
        Dim MySQLStr As New StringBuilder
        ' Description text and statement text for the ITM_Config insert are kept apart, because
        ' column names must be spliced into the middle of the statement while descriptions only
        ' ever append.
        Dim SQLord As New StringBuilder
        Dim SQLStr As New StringBuilder

        ' This one command object serves every lookup and the final batch; only CommandText
        ' changes between uses.
        Dim SQLcmd As New SqlCommand
        SQLcmd.Connection = dbset.DBConnection
        SQLcmd.CommandType = CommandType.Text

        ' Only one reader can be open on a connection unless it allows multiple active result
        ' sets, so each lookup closes its reader before the next ExecuteReader.
        Dim dataReader As SqlDataReader

        '=========================
        'Update ItemFlavor Table
        '=========================

        If True Then
            'Check if ItemFlavor Configure
            SQLcmd.CommandText = "Select IFC_TrackFlavor From ITM_Config Where IFC_Item_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode).ToUpper & "' AND IFC_Company_ID='" & UpdateInfo.intCompanyID & "' "

            ' HasRows alone decides the branch here; the IFC_TrackFlavor value of an existing row
            ' is never read.
            dataReader = SQLcmd.ExecuteReader()
            dataReader.Read()
            ' No ITM_Config row for this item and company: an insert is built, but only when the
            ' company's CFG_Flavor row has TrackFlavor true. A missing row, NULL or false adds
            ' nothing.
            If Not dataReader.HasRows Then
                dataReader.Close()
                SQLcmd.CommandText = "Select TrackFlavor From CFG_Flavor Where Company_ID='" & UpdateInfo.intCompanyID & "' "

                dataReader = SQLcmd.ExecuteReader()
                dataReader.Read()
                If dataReader.HasRows Then
                    If Not dataReader.IsDBNull(0) AndAlso dataReader.GetBoolean(0) Then
                        ' Closed early on this path. The Close after the whole block runs as well,
                        ' and closing a reader that is already closed does nothing.
                        dataReader.Close()

                        SQLord.Append("***** Update INTO ITM_Configure Table <br>")

                        ' Starts the insert with three fixed columns, e.g. INSERT INTO
                        ' [ITM_Config] ([IFC_Item_Code],[IFC_Item_UOM],[IFC_Company_ID]) VALUES
                        ' ('A1', 'BOX', '7'. The closing bracket is added after the add-info
                        ' columns.
                        SQLStr.Append("INSERT INTO [ITM_Config] ([IFC_Item_Code],[IFC_Item_UOM],[IFC_Company_ID]) VALUES (")
                        SQLStr.Append("'" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "', ")
                        SQLStr.Append("'" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "', ")
                        SQLStr.Append("'" & UpdateInfo.intCompanyID & "'")

                        'Get Add-Info Value
                        If UpdateInfo.dsAddInfo.Tables.Count > 0 Then
                            ' Rows are taken in DataTable order, and each matched column name is
                            ' spliced in at the same step that its value is appended, so names and
                            ' values stay paired.
                            For Each dataRow1 As DataRow In UpdateInfo.dsAddInfo.Tables(0).Select("Table_Name='ITM_Config'")
                                Select Case dataRow1("Table_Column").ToString
                                    Case "IFC_TrackFlavor"
                                        SQLord.Append("ITM_Config.IFC_TrackFlavor=" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                                        ' IndexOf finds the end of the column list, e.g.
                                        ' ...[IFC_Company_ID]) VALUES ('A1', 'BOX', '7' becomes
                                        ' ...[IFC_Company_ID],[IFC_TrackFlavor]) VALUES ('A1',
                                        ' 'BOX', '7', 'True' after the next Append.
                                        SQLStr.Insert(SQLStr.ToString.IndexOf(") VALUES ("), ",[IFC_TrackFlavor]")
                                        SQLStr.Append(", '" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString) & "'")
                                    Case "IFC_Flavor_Code"
                                        SQLord.Append("ITM_Config.IFC_Flavor_Code=" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                                        SQLStr.Insert(SQLStr.ToString.IndexOf(") VALUES ("), ",[IFC_Flavor_Code]")
                                        ' Only the text NULL, in any letter case, stores NULL. Any
                                        ' other value is not copied, and the column receives an
                                        ' empty quoted literal instead.
                                        If dataRow1("Column_Value").ToString.ToUpper = "NULL" Then
                                            SQLStr.Append(", NULL")
                                        Else
                                            SQLStr.Append(", ''")
                                        End If
                                    ' IFC_LastUpdate adds description text only; no column or
                                    ' value is added to the insert.
                                    Case "IFC_LastUpdate"
                                        SQLord.Append("ITM_Config.IFC_LastUpdate=" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                                        SQLord.Append(" ('" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString) & "')")

                                End Select
                            Next
                        End If

                        SQLord.Append("<br>")
                        SQLStr.Append(");")

                        ' Gives the layout banner, descriptions, break, description marker,
                        ' statement, break. The final regex removes the banner and the text before
                        ' the marker, which keeps only the INSERT.
                        MySQLStr.Append(SQLord.ToString & "<# Description#>" & SQLStr.ToString & "<br>")
                        SQLord = New StringBuilder
                        SQLStr = New StringBuilder

                        ' The undo text is built from the same add-info rows, so its DELETE
                        ' matches the row this insert creates. It is stripped before execution and
                        ' never runs in this method.
                        SQLord.Append("<# Undo Action#>")
                        SQLStr.Append("DELETE FROM [ITM_Config] WHERE IFC_Company_ID=" & UpdateInfo.intCompanyID)

                        If UpdateInfo.dsAddInfo.Tables.Count > 0 Then
                            For Each dataRow1 As DataRow In UpdateInfo.dsAddInfo.Tables(0).Select("Table_Name='ITM_Config'")
                                Select Case dataRow1("Table_Column").ToString
                                    Case "IFC_TrackFlavor"
                                        SQLord.Append(" ITM_Config.IFC_TrackFlavor=" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                                        SQLStr.Append(" AND IFC_TrackFlavor='" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString) & "'")
                                    Case "IFC_Flavor_Code"
                                        SQLord.Append(" ITM_Config.IFC_Flavor_Code=" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                                        ' Mirrors the insert: NULL matches IS NULL, and any other
                                        ' value matches IS NOT NULL because the inserted empty
                                        ' literal is not NULL.
                                        If dataRow1("Column_Value").ToString.ToUpper = "NULL" Then
                                            SQLStr.Append(" AND IFC_Flavor_Code IS NULL")
                                        Else
                                            SQLStr.Append(" AND IFC_Flavor_Code IS NOT NULL")
                                        End If
                                    Case "IFC_LastUpdate"
                                        SQLord.Append(" ITM_Config.IFC_LastUpdate=" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                                        SQLord.Append(" ('" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString) & "')")

                                End Select
                            Next
                        End If

                        SQLord.Append("<br>")
                        SQLStr.Append(" AND IFC_Item_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "' AND IFC_Company_ID='" & UpdateInfo.intCompanyID & "';")

                        ' The <<undo_sqlstmt>> marker and the DELETE's closing semicolon bound the
                        ' block that the first regex alternative removes.
                        MySQLStr.Append(SQLord.ToString & "<<undo_sqlstmt>>" & SQLStr.ToString)

                    End If

                End If

            Else
                ' An ITM_Config row exists, so it is updated instead of inserted, again only when
                ' TrackFlavor is true for the company.
                dataReader.Close()

                SQLcmd.CommandText = "Select TrackFlavor From CFG_Flavor Where Company_ID='" & UpdateInfo.intCompanyID & "' "

                dataReader = SQLcmd.ExecuteReader()
                dataReader.Read()
                If dataReader.HasRows Then
                    If Not dataReader.IsDBNull(0) AndAlso dataReader.GetBoolean(0) Then
                        ' The SET clause opens with IFC_Item_UOM so that each add-info column can
                        ' follow as ", column=value".
                        MySQLStr.Append("***** Update INTO ITM_Config Table <br>UPDATE [ITM_Config] SET IFC_Item_UOM='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "'")

                        'Get Add-Info Value
                        If UpdateInfo.dsAddInfo.Tables.Count > 0 Then
                            For Each dataRow1 As DataRow In UpdateInfo.dsAddInfo.Tables(0).Select("Table_Name='ITM_Config'")
                                Select Case dataRow1("Table_Column").ToString
                                    Case "IFC_TrackFlavor"
                                        MySQLStr.Append("<br>ITM_Config.IFC_TrackFlavor=" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                                        ' The regex drops the break, the description and the
                                        ' marker, which leaves ", IFC_TrackFlavor='...'" attached
                                        ' to the SET clause. The description text therefore must
                                        ' not contain a < for that removal to reach the marker.
                                        MySQLStr.Append("<# Description#>, IFC_TrackFlavor='" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString) & "'")
                                    Case "IFC_Flavor_Code"
                                        MySQLStr.Append("<br>ITM_Config.IFC_Flavor_Code=" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                                        If dataRow1("Column_Value").ToString.ToUpper = "NULL" Then
                                            MySQLStr.Append("<# Description#>, IFC_Flavor_Code=NULL")
                                        Else
                                            ' Any value other than NULL assigns the column to
                                            ' itself, so the stored flavor code is left unchanged.
                                            MySQLStr.Append("<# Description#>, IFC_Flavor_Code=IFC_Flavor_Code")
                                        End If
                                    Case "IFC_LastUpdate"
                                        MySQLStr.Append("<br>ITM_Config.IFC_LastUpdate=" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                                        ' CDate parses the value in the current culture and
                                        ' fmtSQLDate reformats it for SQL. A value that CDate
                                        ' cannot read throws here, before the batch is executed.
                                        MySQLStr.Append("<# Description#>, IFC_LastUpdate='" & Format(CDate(dataRow1("Column_Value").ToString), MY.Functions.fmtSQLDate) & "'")

                                End Select
                            Next
                        End If

                        MySQLStr.Append(" WHERE IFC_Item_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "' AND IFC_Company_ID='" & UpdateInfo.intCompanyID & "';<br>")
                    End If
                End If
            End If
            ' Closes the reader left open on whichever path the flavor check took.
            dataReader.Close()
        End If

        '========================================================================================================================================
        'Update ItemFlavor List
        If UpdateInfo.dsAddInfo.Tables.Count > 0 AndAlso UpdateInfo.dsAddInfo.Tables(0).Select("Table_Name='ITM_FlavorList'").Length > 0 Then
            ' SET IFC_Company_ID to the same company that the WHERE filters on, which gives a SET
            ' clause that stays valid even when no row's column matches a case below.
            MySQLStr.Append("***** Update INTO ITM_FlavorList Table <br>UPDATE [ITM_FlavorList] SET IFC_Company_ID=" & UpdateInfo.intCompanyID & "")

            For Each dataRow1 As DataRow In UpdateInfo.dsAddInfo.Tables(0).Select("Table_Name='ITM_FlavorList'")
                Select Case dataRow1("Table_Column").ToString
                    Case "IFC_TrackFlavor"
                        MySQLStr.Append("<br>ITM_FlavorList.IFC_TrackFlavor=" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                        MySQLStr.Append("<# Description#>, IFC_TrackFlavor='" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString) & "'")
                    Case "IFC_Flavor_Code"
                        MySQLStr.Append("<br>ITM_FlavorList.IFC_Flavor_Code=" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                        If dataRow1("Column_Value").ToString.ToUpper = "NULL" Then
                            MySQLStr.Append("<# Description#>, IFC_Flavor_Code=NULL")
                        Else
                            MySQLStr.Append("<# Description#>, IFC_Flavor_Code=IFC_Flavor_Code")
                        End If
                    Case "IFC_LastUpdate"
                        MySQLStr.Append("<br>ITM_FlavorList.IFC_LastUpdate=" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                        MySQLStr.Append("<# Description#>, IFC_LastUpdate='" & Format(CDate(dataRow1("Column_Value").ToString), MY.Functions.fmtSQLDate) & "'")

                End Select
            Next

            ' Every ITM_FlavorList row for this item and company receives the same values.
            MySQLStr.Append(" WHERE IFC_Item_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "' AND IFC_Company_ID='" & UpdateInfo.intCompanyID & "';<br>")
        End If

        '========================================================================================================================================
        'Update Brand - select All Branch
        If UpdateInfo.dsAddInfo.Tables.Count > 0 AndAlso UpdateInfo.dsAddInfo.Tables(0).Rows.Count > 0 Then
            Dim drResult() As DataRow = UpdateInfo.dsAddInfo.Tables(0).Select("Table_Name='ITM_Brand'")
            If drResult.Length > 0 Then
                ' Only the first row naming ITF_Brand_Code with a non-blank value is used, because
                ' both paths below leave the loop.
                For Each dataRow1 As DataRow In drResult
                    If dataRow1("Table_Column").ToString = "ITF_Brand_Code" AndAlso dataRow1("Column_Value").ToString.Trim <> String.Empty Then
                        SQLcmd.CommandText = "SELECT ITF_Brand_Code FROM ITM_Brand Where ITF_Brand_Code='" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString) & "' and Company_ID='" & UpdateInfo.intCompanyID & "' "

                        dataReader = SQLcmd.ExecuteReader()
                        dataReader.Read()
                        ' A missing brand is inserted first. The batch runs in order, so the
                        ' EXISTS in the later ITM_MasterInfo update already sees the new brand.
                        If Not dataReader.HasRows Then
                            MySQLStr.Append("----- INSERT INTO [ITM_Brand] ")
                            MySQLStr.Append(MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString))
                            MySQLStr.Append(" <br>INSERT INTO [ITM_Brand] VALUES('" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString) & "','" & UpdateInfo.intCompanyID & "');<br>")
                        End If
                        dataReader.Close()

                        ' Checks whether the item already carries this brand. The lookup sees the
                        ' database before the batch runs, so for a brand created above it never
                        ' matches and the update is always appended.
                        SQLcmd.CommandText = "SELECT IM_Item_Code FROM ITM_MasterInfo Where Company_ID='" & UpdateInfo.intCompanyID & "' AND IM_Item_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "' AND IM_Brand_Code IN (SELECT ITF_Brand_Code FROM ITM_Brand WHERE ITF_Brand_Code='" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString) & "' AND Company_ID='" & UpdateInfo.intCompanyID & "')"

                        dataReader = SQLcmd.ExecuteReader()
                        dataReader.Read()
                        If Not dataReader.HasRows Then
                            dataReader.Close()
                            MySQLStr.Append("***** Update INTO ITM_MasterInfo Table (Brand) <br>")
                            MySQLStr.Append("UPDATE ITM_MasterInfo Set IM_Brand_Code='" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString) & "' WHERE Company_ID='" & UpdateInfo.intCompanyID & "' ")
                            ' The IN and EXISTS conditions are evaluated when the batch runs, so
                            ' an item code or brand absent at that moment updates nothing.
                            MySQLStr.Append("AND IM_Item_Code IN (SELECT IM_Item_Code FROM ITM_MasterInfo WHERE Company_ID='" & UpdateInfo.intCompanyID & "' AND IM_Item_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "') ")
                            MySQLStr.Append("AND EXISTS (SELECT ITF_Brand_Code FROM ITM_Brand WHERE Company_ID='" & UpdateInfo.intCompanyID & "' AND ITF_Brand_Code='" & MY.Functions.ReplaceQuoteChar(dataRow1("Column_Value").ToString) & "');<br>")
                            ' The reader was already closed at the start of this path.
                            Exit For
                        End If
                        dataReader.Close()
                        Exit For
                    End If
                Next
            End If
        End If

        '========================================================================================================================================
        SQLcmd.CommandText = "SELECT CPM_ConfUOM FROM CFG_Packing Where CPM_ConfUOM='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "' AND Company_ID='" & UpdateInfo.intCompanyID & "'"

        ' A unit of measure that CFG_Packing lacks for the company is added before the item rows
        ' that use it.
        dataReader = SQLcmd.ExecuteReader()
        dataReader.Read()
        If Not dataReader.HasRows Then
            MySQLStr.Append("----- INSERT INTO [CFG_Packing] <br>")
            ' The UOM code fills the first two columns; the remaining numeric values are fixed as
            ' written.
            MySQLStr.Append("INSERT INTO [CFG_Packing] SELECT '" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "','" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "',0,1,0," & UpdateInfo.intCompanyID & ";<br>")
        End If
        dataReader.Close()

        '========================================================================================================================================
        'Check if ItemUOM exists
        SQLcmd.CommandText = "Select IUC_UnitPrice from ITM_UOM Where Company_ID='" & UpdateInfo.intCompanyID & "' AND IUC_ItemCode='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "' AND IUC_UOM_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "' "

        ' Looks for the item's price row under the new UOM.
        dataReader = SQLcmd.ExecuteReader()
        dataReader.Read()
        If Not dataReader.HasRows Then
            MySQLStr.Append("----- INSERT INTO [ITM_UOM] <br>")
            ' Copies the unit price from one other UOM row of the same item. TOP 1 without ORDER
            ' BY can take any such row, and an item with no other UOM row inserts nothing.
            MySQLStr.Append("INSERT INTO [ITM_UOM] SELECT TOP 1 IUC_ItemCode,'" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "',IUC_UnitPrice,'" & UpdateInfo.intCompanyID & "' ")
            MySQLStr.Append("FROM ITM_UOM WHERE Company_ID='" & UpdateInfo.intCompanyID & "' AND IUC_ItemCode='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "' ")
            MySQLStr.Append("AND IUC_UOM_Code<>'" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "' AND Company_ID='" & UpdateInfo.intCompanyID & "';<br>")
        End If
        dataReader.Close()

        '========================================================================================================================================
        SQLcmd.CommandText = "SELECT IKC_ItemKit_Code FROM ITM_ItemKit Where Company_ID='" & UpdateInfo.intCompanyID & "' AND IKC_ItemKit_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "' and (IKC_ItemKit_UOMCode='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "' OR IKC_Item_UOMCode='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "') AND Company_ID='" & UpdateInfo.intCompanyID & "'"
        ' A kit row whose kit UOM or component UOM equals the new UOM counts as already present.
        dataReader = SQLcmd.ExecuteReader()
        dataReader.Read()

        If Not dataReader.HasRows Then
            dataReader.Close()
            ' No row uses this UOM: if the item has any ITM_ItemKit rows at all, they are copied
            ' under the new UOM.
            SQLcmd.CommandText = "SELECT top 1 IKC_ItemKit_Code FROM ITM_ItemKit Where IKC_ItemKit_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "' AND company_id='" & UpdateInfo.intCompanyID & "'"
            dataReader = SQLcmd.ExecuteReader()
            dataReader.Read()
            If dataReader.HasRows Then
                MySQLStr.Append("----- INSERT INTO [ITM_ItemKit] <br>")
                ' DISTINCT collapses rows that differ only in UOM, so each component gets one new
                ' row, with the new UOM in both UOM columns.
                MySQLStr.Append("INSERT INTO [ITM_ItemKit] SELECT DISTINCT IKC_ItemKit_Code,'" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "',IKC_Item_Code,'" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "','" & UpdateInfo.intCompanyID & "' ")
                MySQLStr.Append("FROM ITM_ItemKit WHERE Company_ID='" & UpdateInfo.intCompanyID & "' AND IKC_ItemKit_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "';<br>")
            Else
                ' The item has no ITM_ItemKit rows, so its components are taken from Item_MultiKit
                ' instead. An item absent there too inserts nothing.
                MySQLStr.Append("***** INSERT INTO [ITM_ItemKit] <br>")
                MySQLStr.Append("INSERT INTO [ITM_ItemKit] SELECT DISTINCT ITC_ItemKit_Code,'" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "',IMC_Item_Code,'" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemUOM) & "','" & UpdateInfo.intCompanyID & "' ")
                MySQLStr.Append("FROM Item_MultiKit WHERE ITC_Company_ID='" & UpdateInfo.intCompanyID & "' AND ITC_ItemKit_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "';<br>")
            End If
        End If
        ' Closes whichever reader is current: the first one when a row matched, or the second one
        ' otherwise.
        dataReader.Close()

        '========================================================================================================================================
        'Update Category
        If UpdateInfo.dsAddInfo.Tables.Count > 0 AndAlso UpdateInfo.dsAddInfo.Tables(0).Rows.Count > 0 Then
            ' Only the first ITM_Category row's value is used; any further rows are ignored.
            Dim drCategory() As DataRow = UpdateInfo.dsAddInfo.Tables(0).Select("Table_Name='ITM_Category'")
            If drCategory.Length > 0 Then
                SQLcmd.CommandText = "SELECT ITF_Category_Code FROM ITM_Category Where ITF_Category_Code='" & MY.Functions.ReplaceQuoteChar(drCategory(0)("Column_Value").ToString) & "' and Company_ID='" & UpdateInfo.intCompanyID & "' "

                dataReader = SQLcmd.ExecuteReader()
                dataReader.Read()
                If Not dataReader.HasRows Then
                    MySQLStr.Append("----- INSERT INTO [ITM_Category] <br>")
                    ' The code is written into both of the first two columns.
                    MySQLStr.Append("INSERT INTO [ITM_Category] VALUES('" & MY.Functions.ReplaceQuoteChar(drCategory(0)("Column_Value").ToString) & "','" & MY.Functions.ReplaceQuoteChar(drCategory(0)("Column_Value").ToString) & "','" & UpdateInfo.intCompanyID & "');<br>")
                End If
                dataReader.Close()
            End If
        End If

        '========================================================================================================================================
        'Update Department
        If UpdateInfo.dsAddInfo.Tables.Count > 0 AndAlso UpdateInfo.dsAddInfo.Tables(0).Rows.Count > 0 Then
            ' Only the first ITM_Department row is used, in the same way as for category.
            Dim drDepartment() As DataRow = UpdateInfo.dsAddInfo.Tables(0).Select("Table_Name='ITM_Department'")
            If drDepartment.Length > 0 Then
                SQLcmd.CommandText = "SELECT ITF_Dept_Code FROM ITM_Department Where ITF_Dept_Code='" & MY.Functions.ReplaceQuoteChar(drDepartment(0)("Column_Value").ToString) & "' and Company_ID='" & UpdateInfo.intCompanyID & "' "

                dataReader = SQLcmd.ExecuteReader()
                dataReader.Read()
                If Not dataReader.HasRows Then
                    MySQLStr.Append("----- INSERT INTO [ITM_Department] <br>")
                    MySQLStr.Append("INSERT INTO [ITM_Department] VALUES('" & MY.Functions.ReplaceQuoteChar(drDepartment(0)("Column_Value").ToString) & "','" & MY.Functions.ReplaceQuoteChar(drDepartment(0)("Column_Value").ToString) & "','" & UpdateInfo.intCompanyID & "');<br>")
                    dataReader.Close()

                    ' Read only when the department is new, so branch links are built only when a
                    ' department is created.
                    SQLcmd.CommandText = "SELECT String_Value FROM SystemConfig where String_PrefixKey='GEN_DeptByBranch' and String_CompanyID='" & UpdateInfo.intCompanyID & "' and String_BranchID=''"
                    dataReader = SQLcmd.ExecuteReader()
                    dataReader.Read()
                    ' Y matches after trimming and in any letter case. A missing row or a NULL
                    ' value skips the branch links.
                    If dataReader.HasRows AndAlso Not dataReader.IsDBNull(0) AndAlso dataReader.GetString(0).Trim.ToUpper.Equals("Y") Then
                        MySQLStr.Append("----- INSERT INTO [ITM_DepartmentBranch] <br>")
                        ' Existing links for the department are deleted first, so the insert
                        ' leaves exactly one link per CFG_Branch row.
                        MySQLStr.Append("DELETE FROM [ITM_DepartmentBranch] WHERE ITF_Dept_Code='" & MY.Functions.ReplaceQuoteChar(drDepartment(0)("Column_Value").ToString) & "' AND Company_ID='" & UpdateInfo.intCompanyID & "';")
                        MySQLStr.Append("INSERT INTO [ITM_DepartmentBranch] SELECT Branch_Code,'" & UpdateInfo.intCompanyID & "','")
                        MySQLStr.Append(MY.Functions.ReplaceQuoteChar(drDepartment(0)("Column_Value").ToString) & "' FROM CFG_Branch;<br>")
                    End If
                End If
                ' Closes the department lookup, or the SystemConfig reader when the department was
                ' new.
                dataReader.Close()
            End If
        End If

        '========================================================================================================================================
        'Update Group 3
        If UpdateInfo.dsAddInfo.Tables.Count > 0 AndAlso UpdateInfo.dsAddInfo.Tables(0).Rows.Count > 0 Then
            ' Only the first ITM_Group3 row's value is used.
            Dim drGroup3() As DataRow = UpdateInfo.dsAddInfo.Tables(0).Select("Table_Name='ITM_Group3'")
            If drGroup3.Length > 0 Then
                SQLcmd.CommandText = "SELECT ITF_Group_Code FROM ITM_Group3 Where ITF_Group_Code='" & MY.Functions.ReplaceQuoteChar(drGroup3(0)("Column_Value").ToString) & "' and Company_ID='" & UpdateInfo.intCompanyID & "' "

                dataReader = SQLcmd.ExecuteReader()
                dataReader.Read()
                If Not dataReader.HasRows Then
                    MySQLStr.Append("----- INSERT INTO [ITM_Group3] <br>")
                    MySQLStr.Append("INSERT INTO [ITM_Group3] VALUES('" & MY.Functions.ReplaceQuoteChar(drGroup3(0)("Column_Value").ToString) & "','" & MY.Functions.ReplaceQuoteChar(drGroup3(0)("Column_Value").ToString) & "','" & UpdateInfo.intCompanyID & "');<br>")
                    MySQLStr.Append("----- INSERT INTO [ITM_Group3List] <br>")
                    ' The list row is added only when the company has no ITM_Group3List rows at
                    ' all, so a second new group adds no list row.
                    MySQLStr.Append("INSERT INTO [ITM_Group3List] SELECT '" & UpdateInfo.intCompanyID & "','" & MY.Functions.ReplaceQuoteChar(drGroup3(0)("Column_Value").ToString) & "' WHERE NOT EXISTS (SELECT * FROM ITM_Group3List WHERE Company_ID='" & UpdateInfo.intCompanyID & "');<br>")
                End If
                dataReader.Close()

                ' Checks whether the item is already linked to this group.
                SQLcmd.CommandText = "SELECT IGC_Group_Code FROM ITM_ItemGroup3 Where Company_ID='" & UpdateInfo.intCompanyID & "' AND IGC_Item_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "' AND IGC_Group_Code='" & MY.Functions.ReplaceQuoteChar(drGroup3(0)("Column_Value").ToString) & "' AND IGC_Company_ID='" & UpdateInfo.intCompanyID & "'"

                dataReader = SQLcmd.ExecuteReader()
                dataReader.Read()
                If Not dataReader.HasRows Then
                    dataReader.Close()
                    MySQLStr.Append("***** Update INTO ITM_ItemGroup3 Table <br>")
                    ' Removes all of the item's ITM_ItemGroup3 links and assigns this company to
                    ' the list row for the group. This step writes no ITM_ItemGroup3 row itself.
                    MySQLStr.Append("DELETE FROM [ITM_ItemGroup3] WHERE Company_ID='" & UpdateInfo.intCompanyID & "' ")
                    MySQLStr.Append("AND IGC_Company_ID='" & UpdateInfo.intCompanyID & "' AND IGC_Item_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "';")
                    MySQLStr.Append("UPDATE [ITM_Group3List] SET Company_ID='" & UpdateInfo.intCompanyID & "' WHERE Group_Code='" & MY.Functions.ReplaceQuoteChar(drGroup3(0)("Column_Value").ToString) & "';<br>")
                Else
                    dataReader.Close()
                End If
            End If
        End If

        '========================================================================================================================================
        'Update Group 4
        If UpdateInfo.dsAddInfo.Tables.Count > 0 AndAlso UpdateInfo.dsAddInfo.Tables(0).Rows.Count > 0 Then
            ' Group 4 only makes sure the group and the company's list row exist, and it does not
            ' touch any item link.
            Dim drGroup4() As DataRow = UpdateInfo.dsAddInfo.Tables(0).Select("Table_Name='ITM_Group4'")
            If drGroup4.Length > 0 Then
                SQLcmd.CommandText = "SELECT ITF_Group_Code FROM ITM_Group4 Where ITF_Group_Code='" & MY.Functions.ReplaceQuoteChar(drGroup4(0)("Column_Value").ToString) & "' and Company_ID='" & UpdateInfo.intCompanyID & "' "

                dataReader = SQLcmd.ExecuteReader()
                dataReader.Read()
                If Not dataReader.HasRows Then
                    MySQLStr.Append("----- INSERT INTO [ITM_Group4] <br>")
                    MySQLStr.Append("INSERT INTO [ITM_Group4] VALUES('" & MY.Functions.ReplaceQuoteChar(drGroup4(0)("Column_Value").ToString) & "','" & MY.Functions.ReplaceQuoteChar(drGroup4(0)("Column_Value").ToString) & "','" & UpdateInfo.intCompanyID & "');<br>")
                    MySQLStr.Append("----- INSERT INTO [ITM_Group4List] <br>")
                    MySQLStr.Append("INSERT INTO [ITM_Group4List] SELECT '" & UpdateInfo.intCompanyID & "','" & MY.Functions.ReplaceQuoteChar(drGroup4(0)("Column_Value").ToString) & "' WHERE NOT EXISTS (SELECT * FROM ITM_Group4List WHERE Company_ID='" & UpdateInfo.intCompanyID & "');<br>")
                End If
                dataReader.Close()
            End If
        End If

        '========================================================================================================================================
        Dim drs() As DataRow = UpdateInfo.dsAddInfo.Tables(0).Select("Table_Name='ITM_MasterInfo' AND Column_Name='IM_Base_ItemCode'")
        ' Applies only when the first matching row holds a value that IsNumeric accepts in the
        ' current culture.
        If drs.Length > 0 AndAlso IsNumeric(drs(0)("Column_Value")) Then
            ' InvariantCulture writes a period as the decimal separator whatever the current
            ' culture, e.g. 12,5 read under a comma culture becomes 12.5 in the SQL. The same
            ' update copies IM_Retail_Discount into im_base_retailDiscount on that row.
            MySQLStr.Append("UPDATE ITM_MasterInfo Set IM_Base_RetailPrice=" & CDbl(drs(0)("Column_Value")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", im_base_retailDiscount=IM_Retail_Discount ")
            MySQLStr.Append("WHERE Company_ID='" & UpdateInfo.intCompanyID & "' ")
            MySQLStr.Append("AND IM_Item_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "' ;")
        End If

        Dim drs2() As DataRow = UpdateInfo.dsAddInfo.Tables(0).Select("Table_Name='ITM_MasterInfo' AND Column_Name='IM_Allow_OpenPrice'")
        If drs2.Length > 0 Then
            ' The value is passed through quoted, exactly as given.
            MySQLStr.Append("UPDATE ITM_MasterInfo Set IM_Allow_OpenPrice='" & MY.Functions.ReplaceQuoteChar(drs2(0)("Column_Value").ToString) & "' ")
            MySQLStr.Append("WHERE Company_ID='" & UpdateInfo.intCompanyID & "' ")
            MySQLStr.Append("AND IM_Item_Code='" & MY.Functions.ReplaceQuoteChar(UpdateInfo.strItemCode) & "';")
        End If

        ' An empty buffer means that no step applied, so nothing is executed and 0 is returned.
        If MySQLStr.ToString.Trim <> String.Empty Then
            ' The text also carries each step's banner, description and break tags and the insert's undo;
            ' only its statements are sent.
            SQLcmd.CommandText = RegularExpressions.Regex.Replace(MySQLStr.ToString, "<# Undo Action#>[^<]*<br><<undo_sqlstmt>>[^;]*;|(\*{5}|-{5})[^<]*<br>|[^;<]*<br><# Description#>|<br>[^<]*<# Description#>|<br>", "")
            ' The whole batch runs as one command, and ExecuteNonQuery returns the total rows
            ' affected, or -1 when no statement reports a count.
            Dim iretval As Integer = SQLcmd.ExecuteNonQuery()

            If iretval = -1 Then
                Return -1
            End If
        End If

        ' Any other count, zero included, and a batch that was never run both return 0.
        Return 0

    End Function
#End Region




End Class

' Loads item master data for reports from SQL Server into a DataSet supplied by the caller, with
' one named table per query. Each public function builds a SELECT in a StringBuilder, always
' limited to one company and optionally narrowed by a caller SQL predicate and a TOP row limit. It
' then opens the connection through dbconn, fills the table, disposes the adapter and closes the
' connection. GetItemMasterMainteneance fills the main item table, then calls the alternate,
' packing and UOM matrix loaders and folds their rows into text columns of that table. The adapter
' and builder sit in class fields that each call replaces, including those nested calls. On
' failure gv_blnErrorLogin is set, a message box is shown and the dataset is returned as it
' stands.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports System.Text
Imports System.Math
Imports DevExpress.XtraBars



Partial Public Class clsReports

    Private _db As DataSet
    ''' <summary>
    ''' Holds the query text being built. Each function creates a fresh builder here and sets the
    ''' field back to Nothing on both the success and the error path, so it holds nothing between
    ''' calls.
    ''' </summary>
    Private _sb As System.Text.StringBuilder


#Region "Item Reports"

    ''' <summary>
    ''' Fills "lib_grouping_codes" with every column of the company's grouping codes, sorted by
    ''' group_description. Returns the same DataSet object it was given, so the caller's own
    ''' reference sees the rows too.
    ''' </summary>
    Public Function GetItemGrouping( _
                        ByRef dbconn As DBsetting, _
                        ByVal company_id As Integer, _
                        ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "", _
                        Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strLimit As String = ""
        ' A limit of -1 (the default) adds no TOP clause. Any other value, e.g. 10, gives "SELECT
        ' TOP 10 * FROM ...", and 0 returns no rows.
        If intRowLimit <> -1 Then
            strLimit = " TOP " & intRowLimit
        End If
        Try
            'Instantiate the data adapter
            _da = New SqlDataAdapter

            'Instantiate the string builder
            _sb = New StringBuilder

            'Initialize the sql to be executed
            _sb.Append("SELECT" & strLimit & " * " & " FROM lib_grouping_codes")
            ' company_id is concatenated as an integer literal, so the company filter is always
            ' present and the optional clause is only ever ANDed onto it.
            _sb.Append(" WHERE company_id = " & company_id)
            ' strwhereclause is appended verbatim after AND. It must be a complete SQL predicate
            ' over columns of the tables in this FROM list; an empty string adds nothing.
            If strwhereclause.ToString <> String.Empty Then
                _sb.Append(" AND " & strwhereclause)
            End If
            _sb.Append(" ORDER BY lib_grouping_codes.group_description")

            ''Open the database
            dbconn.OpenDB()

            ''Initialize a new sql command
            _da.SelectCommand = New SqlCommand

            ''Initialize the sql command connection
            _da.SelectCommand.Connection = dbconn.DBConnection

            ''Initialize the sql command text
            _da.SelectCommand.CommandText = _sb.ToString
            ' The timeout value is in seconds, as SqlCommand.CommandTimeout always is.
            _da.SelectCommand.CommandTimeout = gc_intCommandTimeOut

            ''Fill the dataset
            _da.Fill(ds, "lib_grouping_codes")

            ''Dispose the data adapter
            _da.Dispose()

            'Close the database
            dbconn.CloseDB()

            'Dispose the string builder
            _sb = Nothing
        Catch ex As System.Exception
            ' Errors are not rethrown. The flag is raised, the message is shown, and the
            ' connection and adapter are released so a later call starts fresh. Callers learn of
            ' the failure only through the flag.
            gv_blnErrorLogin = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            _da.Dispose()
            _sb = Nothing
        End Try
        ' Fill adds rows to an existing table of that name instead of replacing it, unless a
        ' primary key lets it merge, so reusing one dataset across calls accumulates rows.
        Return ds
    End Function

    ''' <summary>
    ''' Fills "lib_item_uom_conversions" with each conversion row of the company, plus the item's
    ''' description and the unit's name.
    ''' </summary>
    Public Function GetItemUOMConversion( _
                        ByRef dbconn As DBsetting, _
                        ByVal company_id As Integer, _
                        ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "", _
                        Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strLimit As String = ""
        If intRowLimit <> -1 Then
            strLimit = " TOP " & intRowLimit
        End If
        Try
            'Instantiate the data adapter
            _da = New SqlDataAdapter

            'Instantiate the string builder
            _sb = New StringBuilder
            'Initialize the dataset
            _db = New DataSet
           
            'Initialize the sql to be executed
            _sb.Append("SELECT" & strLimit & " lib_item_uom_conversions.*, lib_item_description.description, " & _
                       "lib_item_unit_of_measurement.unit_of_measurement ")
            ' A comma-separated FROM with the join conditions in WHERE acts as inner joins, so a
            ' conversion whose item or unit row is missing is left out.
            _sb.Append("FROM lib_item_uom_conversions, lib_item_description, lib_item_unit_of_measurement ")
            _sb.Append("WHERE lib_item_uom_conversions.item_id = lib_item_description.item_id ")
            _sb.Append("AND lib_item_uom_conversions.uom_id = lib_item_unit_of_measurement.uom_id ")
            ' Only the conversion table's company_id is tested; the description and unit rows are
            ' matched by id alone.
            _sb.Append("AND lib_item_uom_conversions.company_id = " & company_id)
            If strwhereclause.ToString <> String.Empty Then
                _sb.Append(" AND " & strwhereclause)
            End If
            ' Sorting by item description puts the conversions of the same item name next to each
            ' other.
            _sb.Append(" ORDER BY lib_item_description.description")

            ''Open the database
            dbconn.OpenDB()

            ''Initialize a new sql command
            _da.SelectCommand = New SqlCommand

            ''Initialize the sql command connection
            _da.SelectCommand.Connection = dbconn.DBConnection

            ''Initialize the sql command text
            _da.SelectCommand.CommandText = _sb.ToString
            _da.SelectCommand.CommandTimeout = gc_intCommandTimeOut

            ''Fill the dataset
            _da.Fill(ds, "lib_item_uom_conversions")

            ''Dispose the data adapter
            _da.Dispose()

            'Close the database
            dbconn.CloseDB()

            'Dispose the string builder
            _sb = Nothing
        Catch ex As System.Exception
            gv_blnErrorLogin = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            _da.Dispose()
            _sb = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Fills "lib_item_fixed_location" with each fixed-location assignment of the company, adding
    ''' the item description and the warehouse location_code.
    ''' </summary>
    Public Function GetItemFixedLocation( _
                      ByRef dbconn As DBsetting, _
                      ByVal company_id As Integer, _
                      ByVal ds As DataSet, _
                      Optional ByVal strwhereclause As String = "", _
                      Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strLimit As String = ""
        If intRowLimit <> -1 Then
            strLimit = " TOP " & intRowLimit
        End If
        Try
            'Instantiate the data adapter
            _da = New SqlDataAdapter

            'Instantiate the string builder
            _sb = New StringBuilder
            'Initialize the dataset
            _db = New DataSet

            'Initialize the sql to be executed
            _sb.Append("SELECT" & strLimit & " lib_item_fixed_location.*, lib_item_description.description, ")
            _sb.Append("lib_warehouse_location.location_code ")
            ' These are implicit inner joins, so an assignment whose item or location row is
            ' missing does not appear.
            _sb.Append("FROM lib_item_fixed_location, lib_item_description, lib_warehouse_location ")
            _sb.Append("WHERE lib_item_fixed_location.item_id = lib_item_description.item_id ")
            _sb.Append("AND lib_item_fixed_location.location_id = lib_warehouse_location.location_id ")
            _sb.Append("AND lib_item_fixed_location.company_id = " & company_id)

            ' The caller's predicate may refer to any of the three tables in the FROM list.
            If strwhereclause.ToString <> String.Empty Then
                _sb.Append(" AND " & strwhereclause)
            End If
            _sb.Append(" ORDER BY lib_item_description.description")

            ''Open the database
            dbconn.OpenDB()

            ''Initialize a new sql command
            _da.SelectCommand = New SqlCommand

            ''Initialize the sql command connection
            _da.SelectCommand.Connection = dbconn.DBConnection

            ''Initialize the sql command text
            _da.SelectCommand.CommandText = _sb.ToString
            _da.SelectCommand.CommandTimeout = gc_intCommandTimeOut

            ''Fill the dataset
            _da.Fill(ds, "lib_item_fixed_location")

            ''Dispose the data adapter
            _da.Dispose()

            'Close the database
            dbconn.CloseDB()

            'Dispose the string builder
            _sb = Nothing
        Catch ex As System.Exception
            gv_blnErrorLogin = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            _da.Dispose()
            _sb = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Builds the main item listing in "lib_item_description" and then loads alternates, packings
    ''' and UOM conversions, appending each to a newline-separated text column of the matching item
    ''' row. Every join is LEFT OUTER, so an item with no stock, price or location row still
    ''' appears, with NULLs in those columns.
    ''' </summary>
    Public Function GetItemMasterMainteneance( _
                        ByRef dbconn As DBsetting, _
                        ByVal company_id As Integer, _
                        ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "", _
                        Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strLimit As String = ""
        If intRowLimit <> -1 Then
            strLimit = " TOP " & intRowLimit
        End If
        Try
            'Instantiate the data adapter
            _da = New SqlDataAdapter

            'Instantiate the string builder
            _sb = New StringBuilder
            'Initialize the dataset
            _db = New DataSet

            'Initialize the sql to be executed
            _sb.Append("SELECT" & strLimit & " lib_item_description.description AS item_description, " & _
                        "lib_item_description.item_id AS itemid, " & _
                        "lib_grouping_codes.group_description, " & _
                        "lib_unit_of_measurement_classes.class_description, " & _
                        "lib_unit_of_measurement_categories.category_description, " & _
                        "lib_unit_of_measurement_lines.line_description, " & _
                        "lib_unit_of_measurement.unit_of_measurement AS uom_unit_of_measurement, " & _
                        "lib_item_category.category_description AS item_category_description, " & _
                        "lib_item_classification.classification AS item_classification, " & _
                        "lib_item_pricelist.item_selling_price, " & _
                        "lib_pricelist_description.pricelist_description, " & _
                        "lib_warehouse_location.location_code, " & _
                        "item_quantities.on_hand AS item_onhand, " & _
                        "item_quantities.committed_quantity, " & _
                        "item_quantities.on_order AS item_onorder ")
            ' item_quantities is matched on both item_id and company_id, while lib_item_class and
            ' the grouping codes are matched on ids only.
            _sb.Append("FROM lib_item_description " & _
                        "LEFT OUTER JOIN item_quantities " & _
                        "ON lib_item_description.item_id = item_quantities.item_id " & _
                        "AND lib_item_description.company_id = item_quantities.company_id " & _
                        "LEFT OUTER JOIN lib_item_class " & _
                        "ON lib_item_description.class_id = lib_item_class.class_id " & _
                        "LEFT OUTER JOIN lib_grouping_codes " & _
                        "ON lib_grouping_codes.group_id = lib_item_class.group_id ")
            ' lib_item_pricelist is matched on item_id alone, so an item with several price lists
            ' yields one row per price list, each carrying its pricelist_description.
            _sb.Append("LEFT OUTER JOIN lib_item_category " & _
                        "ON lib_item_description.category_id = lib_item_category.category_id " & _
                        "AND lib_item_category.company_id = lib_item_description.company_id " & _
                        "LEFT OUTER JOIN lib_item_pricelist " & _
                        "ON lib_item_description.item_id = lib_item_pricelist.item_id " & _
                        "LEFT OUTER JOIN lib_item_classification " & _
                        "ON lib_item_description.classification_id = lib_item_classification.classification_id " & _
                        "AND lib_item_classification.company_id = lib_item_description.company_id ")
            ' An item with several fixed locations likewise yields one row per location,
            ' multiplied by its price list rows.
            _sb.Append("LEFT OUTER JOIN lib_item_fixed_location " & _
                        "ON lib_item_description.item_id = lib_item_fixed_location.item_id " & _
                        "LEFT OUTER JOIN lib_warehouse_location " & _
                        "ON lib_item_fixed_location.location_id = lib_warehouse_location.location_id ")
            ' The UOM class, category and line tables are matched directly on the item's class_id,
            ' category_id and line_id. The unit name comes from item_quantities.uom_id, so it is
            ' NULL when the item has no quantity row.
            _sb.Append("LEFT OUTER JOIN lib_unit_of_measurement_classes " & _
                        "ON lib_unit_of_measurement_classes.class_id = lib_item_description.class_id " & _
                        "LEFT OUTER JOIN lib_unit_of_measurement_categories " & _
                        "ON lib_unit_of_measurement_categories.category_id = lib_item_description.category_id " & _
                        "LEFT OUTER JOIN lib_unit_of_measurement_lines " & _
                        "ON lib_unit_of_measurement_lines.line_id = lib_item_description.line_id " & _
                        "LEFT OUTER JOIN lib_pricelist_description " & _
                        "ON lib_item_pricelist.pricelist_id = lib_pricelist_description.pricelist_id " & _
                        "LEFT OUTER JOIN lib_unit_of_measurement " & _
                        "ON item_quantities.uom_id = lib_unit_of_measurement.uom_id ")
            _sb.Append(" WHERE lib_item_description.company_id = " & company_id)
            ' The same strwhereclause is passed unchanged to the three follow-up queries. A
            ' predicate here should therefore name only lib_item_description columns, the one
            ' table every one of those queries contains.
            If strwhereclause.ToString <> String.Empty Then
                _sb.Append(" AND " & strwhereclause)
            End If
            _sb.Append(" ORDER BY lib_item_description.description")

            ''Open the database
            dbconn.OpenDB()

            ''Initialize a new sql command
            _da.SelectCommand = New SqlCommand

            ''Initialize the sql command connection
            _da.SelectCommand.Connection = dbconn.DBConnection

            ''Initialize the sql command text
            _da.SelectCommand.CommandText = _sb.ToString
            _da.SelectCommand.CommandTimeout = gc_intCommandTimeOut

            ''Fill the dataset
            _da.Fill(ds, "lib_item_description")

            'Get alternate items
            GetAlternateItems(dbconn, company_id, ds, strwhereclause, -1)

            ' Merges alternates: for each alternate row, the first item row whose itemid text
            ' equals the alternate's item_code gets its description appended. The columns
            ' alternates, itempacking and uom_matrix are not in the SELECT, so the passed
            ' dataset's lib_item_description table must already define them. The row limit is not
            ' passed on (-1), so it restricts only the main listing.
            For x As Integer = 0 To ds.Tables("alternate_items").Rows.Count - 1
                With ds.Tables("lib_item_description")
                    For y As Integer = 0 To .Rows.Count - 1
                        If .Rows(y).Item("itemid").ToString = ds.Tables("alternate_items").Rows(x).Item("item_code").ToString Then
                            ' The first value sets the column and later ones are joined with CRLF.
                            ' For example, "- Bolt" then "- Nut" gives "- Bolt", CRLF, "- Nut";
                            ' the "- " prefix comes from the loader's SQL.
                            If .Rows(y).Item("alternates").ToString = String.Empty Then
                                .Rows(y).Item("alternates") = _
                                    ds.Tables("alternate_items").Rows(x).Item("description").ToString
                            Else
                                .Rows(y).Item("alternates") = _
                                    .Rows(y).Item("alternates").ToString & vbCrLf & _
                                    ds.Tables("alternate_items").Rows(x).Item("description").ToString
                            End If
                            ' Exit For stops at the first matching row. When the outer joins give
                            ' an item several rows, only the first of them receives the text.
                            Exit For
                        End If
                    Next
                End With
            Next

            'Get item packing
            GetItemPacking(dbconn, company_id, ds, strwhereclause)

            ' Applies the same merge for packings into itempacking, keyed on the packing row's
            ' item_id.
            For x As Integer = 0 To ds.Tables("lib_item_packing").Rows.Count - 1
                With ds.Tables("lib_item_description")
                    For y As Integer = 0 To .Rows.Count - 1
                        If .Rows(y).Item("itemid").ToString = ds.Tables("lib_item_packing").Rows(x).Item("item_id").ToString Then
                            If .Rows(y).Item("itempacking").ToString = String.Empty Then
                                .Rows(y).Item("itempacking") = _
                                    ds.Tables("lib_item_packing").Rows(x).Item("description").ToString
                            Else
                                .Rows(y).Item("itempacking") = _
                                    .Rows(y).Item("itempacking").ToString & vbCrLf & _
                                    ds.Tables("lib_item_packing").Rows(x).Item("description").ToString
                            End If
                            Exit For
                        End If
                    Next
                End With
            Next

            'Get uom matrix
            GetItemUOMMatrix(dbconn, company_id, ds, strwhereclause)

            ' Applies the same merge for UOM conversions into uom_matrix. GetItemUOMMatrix sorts
            ' by unit name, so each item's list comes out in unit-name order.
            For x As Integer = 0 To ds.Tables("lib_item_uom_matrix").Rows.Count - 1
                With ds.Tables("lib_item_description")
                    For y As Integer = 0 To .Rows.Count - 1
                        If .Rows(y).Item("itemid").ToString = ds.Tables("lib_item_uom_matrix").Rows(x).Item("item_id").ToString Then
                            If .Rows(y).Item("uom_matrix").ToString = String.Empty Then
                                .Rows(y).Item("uom_matrix") = ds.Tables("lib_item_uom_matrix").Rows(x).Item("uom").ToString
                            Else
                                .Rows(y).Item("uom_matrix") = .Rows(y).Item("uom_matrix").ToString & vbCrLf & _
                                    ds.Tables("lib_item_uom_matrix").Rows(x).Item("uom").ToString
                            End If
                            Exit For
                        End If
                    Next
                End With
            Next

            'Dispose the data adapter
            _da.Dispose()

            'Close the database
            dbconn.CloseDB()

            'Dispose the string builder
            _sb = Nothing
        Catch ex As System.Exception
            ' An error inside a nested loader is reported and handled there and does not stop this
            ' function. Only errors raised by this function's own statements reach this handler.
            gv_blnErrorLogin = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            _da.Dispose()
            dbconn.CloseDB()
            _sb = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Fills "lib_item_packing" with item_id and a "- "-prefixed packing description for the
    ''' company's items, ordered by item description. It takes no row-limit parameter.
    ''' </summary>
    Public Function GetItemPacking( _
                        ByRef dbconn As DBsetting, _
                        ByVal company_id As Integer, _
                        ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "") As DataSet
        Try
            'Instantiate the data adapter
            _da = New SqlDataAdapter

            'Instantiate the string builder
            _sb = New StringBuilder

            'Initialize the sql to be executed
            _sb.Append("SELECT lib_item_packing.item_id, " & _
                        "'- ' + lib_item_packing.description AS description ")
            _sb.Append("FROM lib_item_packing " & _
                        "LEFT OUTER JOIN lib_item_description " & _
                        "ON lib_item_packing.item_id = lib_item_description.item_id ")
            ' Testing lib_item_description.company_id in WHERE drops packing rows whose item is
            ' not found, so the LEFT OUTER JOIN acts as an inner join here.
            _sb.Append("WHERE lib_item_description.company_id = " & company_id)
            If strwhereclause.ToString <> String.Empty Then
                _sb.Append(" AND " & strwhereclause)
            End If
            _sb.Append(" ORDER BY lib_item_description.description")

            ''Open the database
            dbconn.OpenDB()

            ''Initialize a new sql command
            _da.SelectCommand = New SqlCommand

            ''Initialize the sql command connection
            _da.SelectCommand.Connection = dbconn.DBConnection

            ''Initialize the sql command text
            _da.SelectCommand.CommandText = _sb.ToString
            _da.SelectCommand.CommandTimeout = gc_intCommandTimeOut

            ''Fill the dataset
            _da.Fill(ds, "lib_item_packing")

            ''Dispose the data adapter
            _da.Dispose()

            'Close the database
            dbconn.CloseDB()

            'Dispose the string builder
            _sb = Nothing
        Catch ex As System.Exception
            gv_blnErrorLogin = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            _da.Dispose()
            _sb = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Fills "alternate_items" with one row per distinct alternate link of the company. item_code
    ''' is the item that owns the link, and description is the alternate item's own description
    ''' prefixed with "- ".
    ''' </summary>
    Public Function GetAlternateItems( _
                        ByRef dbconn As DBsetting, _
                        ByVal company_id As Integer, _
                        ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "", _
                        Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strLimit As String = ""
        If intRowLimit <> -1 Then
            strLimit = " TOP " & intRowLimit
        End If
        Try
            'Instantiate the data adapter
            _da = New SqlDataAdapter

            'Instantiate the string builder
            _sb = New StringBuilder
            'Initialize the dataset
            _db = New DataSet

            'Initialize the sql to be executed
            _sb.Append("SELECT DISTINCT" & strLimit & " lib_item_description.description AS item_description, " & _
                       "lib_item_alternate.alternate_item_id, ")
            _sb.Append("lib_item_alternate.item_id AS item_code, " & _
                       "'- ' + lib_item_description.description AS description ")
            ' The description table is joined on alternate_item_id, so both description and
            ' item_description describe the alternate item, and a caller predicate on
            ' lib_item_description also selects by the alternate. RIGHT OUTER keeps a link whose
            ' alternate has no description row; its description then comes back NULL, which the
            ' merge reads as an empty string.
            _sb.Append("FROM lib_item_description RIGHT OUTER JOIN ")
            _sb.Append("lib_item_alternate ON lib_item_description.item_id = lib_item_alternate.alternate_item_id ")
            ' The company is tested on the link table, not on the description.
            _sb.Append("WHERE lib_item_alternate.company_id = " & company_id)
            If strwhereclause.ToString <> String.Empty Then
                _sb.Append(" AND " & strwhereclause)
            End If
            _sb.Append(" ORDER BY lib_item_description.description")

            ''Open the database
            dbconn.OpenDB()

            ''Initialize a new sql command
            _da.SelectCommand = New SqlCommand

            ''Initialize the sql command connection
            _da.SelectCommand.Connection = dbconn.DBConnection

            ''Initialize the sql command text
            _da.SelectCommand.CommandText = _sb.ToString
            _da.SelectCommand.CommandTimeout = gc_intCommandTimeOut

            ''Fill the dataset
            _da.Fill(ds, "alternate_items")

            ''Dispose the data adapter
            _da.Dispose()

            'Close the database
            dbconn.CloseDB()

            'Dispose the string builder
            _sb = Nothing
        Catch ex As System.Exception
            gv_blnErrorLogin = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            _da.Dispose()
            dbconn.CloseDB()
            _sb = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Fills "lib_item_uom_matrix" with each distinct item and unit pair from the company's
    ''' conversions, with the unit name prefixed by "- " as uom. DISTINCT collapses several
    ''' conversion rows for the same item and unit into one line.
    ''' </summary>
    Public Function GetItemUOMMatrix( _
                        ByRef dbconn As DBsetting, _
                        ByVal company_id As Integer, _
                        ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "") As DataSet
        Try
            'Instantiate the data adapter
            _da = New SqlDataAdapter

            'Instantiate the string builder
            _sb = New StringBuilder
            'Initialize the dataset
            _db = New DataSet

            'Initialize the sql to be executed
            _sb.Append("SELECT DISTINCT lib_item_uom_conversions.item_id, lib_item_uom_conversions.uom_id, '- ' + " & _
                       "lib_unit_of_measurement.unit_of_measurement AS uom " & _
                       "FROM lib_item_uom_conversions " & _
                       "LEFT OUTER JOIN lib_unit_of_measurement " & _
                       "ON lib_item_uom_conversions.uom_id = lib_unit_of_measurement.uom_id " & _
                       "LEFT OUTER JOIN lib_item_description " & _
                       "ON lib_item_uom_conversions.item_id = lib_item_description.item_id ")
            ' Both joins are outer and the company test is on the conversion table. A conversion
            ' therefore keeps its row even if its unit row is absent, and uom is then NULL.
            _sb.Append("WHERE lib_item_uom_conversions.company_id = " & company_id)
            If strwhereclause.ToString <> String.Empty Then
                _sb.Append(" AND " & strwhereclause)
            End If
            ' ORDER BY uses the output alias uom, which SQL Server allows, so pairs sort by unit
            ' name across all items.
            _sb.Append(" ORDER BY uom")

            ''Open the database
            dbconn.OpenDB()

            ''Initialize a new sql command
            _da.SelectCommand = New SqlCommand

            ''Initialize the sql command connection
            _da.SelectCommand.Connection = dbconn.DBConnection

            ''Initialize the sql command text
            _da.SelectCommand.CommandText = _sb.ToString
            _da.SelectCommand.CommandTimeout = gc_intCommandTimeOut

            ''Fill the dataset
            _da.Fill(ds, "lib_item_uom_matrix")

            ''Dispose the data adapter
            _da.Dispose()

            'Close the database
            dbconn.CloseDB()

            'Dispose the string builder
            _sb = Nothing
        Catch ex As System.Exception
            gv_blnErrorLogin = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            _da.Dispose()
            _sb = Nothing
        End Try
        Return ds
    End Function

#End Region

End Class

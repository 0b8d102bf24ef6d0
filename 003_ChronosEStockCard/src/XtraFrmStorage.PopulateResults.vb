' Fills the storage form's result grid, location map and lookup editors from search and lookup
' data. PopulateGridCtrlResult copies up to a requested number of distinct location rows from
' locationSearchResult into dtSearchResult. It then adds stock counts and a balance per row from
' GetBUStock and GetMaterialStock, and binds a read-only view to the grid. PopulateLocation walks
' the same result set to draw racking arrows on the location map, so locationSearchResult must be
' assigned before either runs. PopulateItemComboBox and PopulateItemUOM rename and trim the
' columns of lookup datasets and bind them to their editors.
Imports System.Text
Imports DevExpress.XtraEditors
Imports Chronos.CPM.Controls

Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebuilt on each PopulateGridCtrlResult call, and left as an empty table when the search
    ''' returned no dataset or no tables.
    ''' </summary>
    Dim dtSearchResult As DataTable
    Dim locationSearchResult As SearchResult

    ''' <summary>
    ''' Hold the lookup results whose first tables are bound to ItemLookupEdit and itemUOMLookup.
    ''' </summary>
    Dim dsItemLookup As DataSet
    Dim dsUOMLookup As DataSet

    Private Sub PopulateGridCtrlResult(ByVal LocationCount As Integer)
        dtSearchResult = New DataTable
        ' With no dataset or no tables the method returns early, leaving dtSearchResult empty and
        ' the grid and memo unchanged.
        If locationSearchResult.ReturnDataSet Is Nothing Then
            Exit Sub
        End If
        If locationSearchResult.ReturnDataSet.Tables.Count = 0 Then
            Exit Sub
        End If
        ' Clone copies only the schema, so rows are added one at a time below.
        dtSearchResult = locationSearchResult.ReturnDataSet.Tables(0).Clone
        dtSearchResult.TableName = "Search_Result"

        Dim dc(0 To 1) As DataColumn
        dc(0) = dtSearchResult.Columns.Item("LOCATION_PK")
        ' Keying on LOCATION_PK makes ImportRow reject a second row for the same location with
        ' ConstraintException, which the loop swallows, so each location is counted once.
        dtSearchResult.PrimaryKey = dc

        'Added on 23 April 2015 for Failure Memo Note
        Dim failureMemo As New StringBuilder

        ' i is one more than the number of imported rows, and it is only incremented while it is
        ' below LocationCount.
        Dim i As Integer = 1

        While True
            ' Rows from every table in the result are imported into the clone of the first table's
            ' schema.
            For Each dt As DataTable In locationSearchResult.ReturnDataSet.Tables
                For Each dr As DataRow In dt.Rows
                    Try
                        dtSearchResult.ImportRow(dr)

                        'Added on 23 April 2015 for Failure Memo Note
                        failureMemo.Append(vbCrLf & "Location ID: ")
                        ' Every imported row gets a memo line, while duplicates rejected by the
                        ' key get none.
                        failureMemo.Append(dr("LOCATION_ID").ToString)
                        failureMemo.Append(", QTY: ")
                        failureMemo.Append(dr("QTY"))
                        failureMemo.Append(" do not match.")

                        ' Stops as soon as LocationCount distinct rows are in; for example,
                        ' LocationCount 3 exits on the third imported row with i = 3.
                        If i >= LocationCount Then Exit While
                        i += 1
                    Catch ex As ConstraintException
                    End Try
                Next
            Next

            'Added on 23 April 2015 for Failure Memo Note
            If i <= LocationCount Then
                ' Reached when the tables ran out first; for example, LocationCount 5 with 3
                ' distinct rows leaves i = 4, so the message reports 3 found and 5 - 4 + 1 = 2 not
                ' found.
                Dim failureStatus As DialogResult
                failureStatus = XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_IN_SYSTEM_FOUND & (i - 1) & My.Resources.Msg_IN_SYSTEM_FOUND_LOCATION & (LocationCount - i + 1) & My.Resources.Msg_IN_BALANCED_STORE_AT_OVERFLOW, My.Resources.Msg_Title_QUES, MessageBoxButtons.OK, MessageBoxIcon.Question)

                ' The dialog offers only OK, so this test ends the outer While after a single
                ' pass.
                If failureStatus = DialogResult.Yes OrElse failureStatus = DialogResult.No OrElse failureStatus = DialogResult.OK Then Exit While
            End If
        End While

        If Not dtSearchResult.PrimaryKey Is Nothing Then
            ' The key is dropped once filtering is done; the copy made below gets its own key on
            ' the same column.
            dtSearchResult.PrimaryKey = Nothing
        End If

        'Added on 23 April 2015 for Failure Memo Note
        If Not failureMemo.ToString.Trim = String.Empty Then
            ' The memo is written only when at least one row was imported; otherwise it keeps its
            ' previous text.
            MemoResult.Text = failureMemo.ToString
        End If
        failureMemo = Nothing

        If dtSearchResult.Rows.Count > 0 Then
            Dim dtTempStore As New DataTable
            ' Working on a copy keeps the four added columns and computed values out of
            ' dtSearchResult.
            dtTempStore = dtSearchResult.Copy

            ' Columns added by name only are String columns, hence the CStr conversions when
            ' filling them.
            dtTempStore.Columns.Add("BALANCED_QTY")
            dtTempStore.Columns.Add("REMARKS")
            dtTempStore.Columns.Add("CURRENT_STOCK")
            dtTempStore.Columns.Add("CURRENT_BU_STOCK")
            Dim dcBalanced(0 To 1) As DataColumn
            dcBalanced(0) = dtTempStore.Columns.Item("LOCATION_PK")
            dtTempStore.PrimaryKey = dcBalanced
            Dim currentTime As DateTime = TimeOfDay
            Dim currentTimeText As String = currentTime.ToShortTimeString
            For Each tempRow As DataRow In dtTempStore.Rows
                ' Each row costs a database round trip here, where GetBUStock counts the inventory
                ' records of the row's BU.
                tempRow("CURRENT_BU_STOCK") = CStr(GetBUStock(tempRow("LOCATION_BU_CODE").ToString))
                ' The overflow location gets the material's count across active BUs in
                ' CURRENT_STOCK and leaves BALANCED_QTY empty; other rows get a balance instead.
                If tempRow("LOCATION_ID").ToString.ToUpper = "OVERFLOW LOCATION" Then
                    tempRow("CURRENT_STOCK") = CStr(GetMaterialStock(tempRow("MATERIAL_PK").ToString))
                ElseIf Common.IsInteger(tempRow("QTY").ToString) Then
                    ' Balance is transferred quantity minus BU count, e.g. QTY 12 with 5 BU
                    ' records gives "7"; a non-integer QTY yields "0".
                    tempRow("BALANCED_QTY") = CStr(CInt(tempRow("QTY")) - CInt(tempRow("CURRENT_BU_STOCK")))
                Else
                    tempRow("BALANCED_QTY") = "0"
                End If
                ' DUMMY_INVENTORY is not among the added columns, so it must already exist in the
                ' search result schema.
                tempRow("DUMMY_INVENTORY") = OperationCommon.GetInventoryInfo(_DbSetting, ItemLookupEdit.Text, tempRow("LOCATION_ID").ToString, _CompanyID)
                tempRow = Nothing
            Next

            Dim dvBalanced As New DataView(dtTempStore)
            ' The view blocks edits and deletes made through the grid; the underlying table itself
            ' is not locked.
            dvBalanced.AllowDelete = False
            dvBalanced.AllowEdit = False

            GridCtrlLocationResult.DataSource = dvBalanced

            Dim colIndex As Integer
            ' Only the five listed fields stay visible with captions and styling; every other
            ' column, including LOCATION_PK and DUMMY_INVENTORY, is hidden.
            For colIndex = 0 To GridViewLocationResult.Columns.Count - 1
                If GridViewLocationResult.Columns(colIndex).FieldName = "CURRENT_BU_STOCK" Then
                    GridViewLocationResult.Columns(colIndex).Caption = "Current BU Total"
                    GridViewLocationResult.Columns(colIndex).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                    GridViewLocationResult.Columns(colIndex).AppearanceHeader.Font = New Font("Tahoma", 11.25!, FontStyle.Regular)
                    GridViewLocationResult.Columns(colIndex).AppearanceCell.BackColor = Color.LightGoldenrodYellow
                ElseIf GridViewLocationResult.Columns(colIndex).FieldName = "CURRENT_STOCK" Then
                    GridViewLocationResult.Columns(colIndex).Caption = "Current Stock"
                    GridViewLocationResult.Columns(colIndex).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                    GridViewLocationResult.Columns(colIndex).AppearanceHeader.Font = New Font("Tahoma", 11.25!, FontStyle.Regular)
                ElseIf GridViewLocationResult.Columns(colIndex).FieldName = "BALANCED_QTY" Then
                    GridViewLocationResult.Columns(colIndex).Caption = "Balance"
                    GridViewLocationResult.Columns(colIndex).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    GridViewLocationResult.Columns(colIndex).AppearanceHeader.Font = New Font("Tahoma", 11.25!, FontStyle.Regular)
                ElseIf GridViewLocationResult.Columns(colIndex).FieldName = "QTY" Then
                    GridViewLocationResult.Columns(colIndex).Caption = "Transferred Qty"
                    GridViewLocationResult.Columns(colIndex).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    GridViewLocationResult.Columns(colIndex).AppearanceHeader.Font = New Font("Tahoma", 11.25!, FontStyle.Regular)
                ElseIf GridViewLocationResult.Columns(colIndex).FieldName = "REMARKS" Then
                    GridViewLocationResult.Columns(colIndex).Caption = "Remarks"
                    GridViewLocationResult.Columns(colIndex).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    GridViewLocationResult.Columns(colIndex).AppearanceHeader.Font = New Font("Tahoma", 11.25!, FontStyle.Regular)
                Else
                    GridViewLocationResult.Columns(colIndex).Visible = False
                End If
            Next colIndex

            PrepareView(GridViewLocationResult, "SearchBalanceStore", CurrentUser.UserID, _CompanyID)
            SearchLocationAc(GridViewLocationResult, "SearchBalanceStore", CurrentUser.UserID, _CompanyID)
        End If
    End Sub

    ''Added on 6.5.2014
    Private Function GetMaterialStock(ByVal MaterialPK As String) As Integer
        ' Returns the number of TBLINVENTORY records for the material, not a summed quantity,
        ' skipping records whose BU is marked deleted; COUNT(*) always yields one row, so the
        ' single Read is enough.
        Dim currentStock As Integer

        Dim SqlCmd As New SqlClient.SqlCommand

        ' The connection is opened outside Try; once it is open, the Finally block disposes the
        ' command and closes it even if the query fails.
        _DbSetting.OpenDB()
        Try

            SqlCmd.Connection = _DbSetting.DBConnection
            SqlCmd.CommandType = CommandType.Text

            SqlCmd.CommandText = "SELECT COUNT(*) FROM TBLINVENTORY WHERE MATERIAL_PK=@MaterialPK" _
                               & " AND LOCATION_BU_CODE NOT IN (SELECT BU_CODE FROM TBLBU WHERE STATUS='DEL')"
            ' The material key is passed as a parameter rather than joined into the SQL text.
            SqlCmd.Parameters.AddWithValue("@MaterialPK", MaterialPK)

            Using stockReader As SqlClient.SqlDataReader = SqlCmd.ExecuteReader

                stockReader.Read()
                currentStock = stockReader.GetInt32(0)
                stockReader.Close()
            End Using
        Finally
            SqlCmd.Dispose()

            _DbSetting.CloseDB()
        End Try

        Return currentStock
    End Function

    ''Added on 10.12.2014
    Private Function GetBUStock(ByVal LocationBUCode As String) As Integer
        ' Counts VIEWINVENTORY_DETAILS records for one BU code; rows with a NULL BU_STATUS also
        ' drop out, because <> 'DEL' is not true for NULL in SQL.
        Dim currentStock As Integer

        Dim SqlCmd As New SqlClient.SqlCommand

        ' Uses the same open and close pattern as GetMaterialStock, and is called once per grid
        ' row, so each row opens and closes the connection.
        _DbSetting.OpenDB()
        Try

            SqlCmd.Connection = _DbSetting.DBConnection
            SqlCmd.CommandType = CommandType.Text

            SqlCmd.CommandText = "SELECT COUNT(*) FROM VIEWINVENTORY_DETAILS WHERE LOCATION_BU_CODE=@LocationBUCode" _
                               & " AND BU_STATUS<>'DEL'"
            SqlCmd.Parameters.AddWithValue("@LocationBUCode", LocationBUCode)

            Using stockReader As SqlClient.SqlDataReader = SqlCmd.ExecuteReader

                stockReader.Read()
                currentStock = stockReader.GetInt32(0)
                stockReader.Close()
            End Using
        Finally
            SqlCmd.Dispose()

            _DbSetting.CloseDB()
        End Try

        Return currentStock
    End Function

    ''' <summary>
    ''' Draws map arrows for the first LocationCount rows of locationSearchResult; unlike
    ''' PopulateGridCtrlResult it counts every row, duplicates included, and it needs ReturnDataSet
    ''' to be non-null.
    ''' </summary>
    Private Sub PopulateLocation(ByVal LocationCount As Integer)
        Dim cc_x As Integer
        Dim failureMemo As StringBuilder
        Dim CanvasTabPage As DevExpress.XtraTab.XtraTabPage
        Dim Ctrl As Control
        Dim Txtbox As PTextBox

        ' The map is built only on first use, with every text box set unselected; on later calls
        ' the existing tabs are reused as they are.
        If LocationMap.XtraTabCtrlLocation.TabPages.Count = 0 Then
            LocationMap.InitLocationDrawing(_CompanyID, _DbSetting)
            For Each CanvasTabPage In LocationMap.XtraTabCtrlLocation.TabPages
                For Each Ctrl In CanvasTabPage.Controls
                    If TypeOf Ctrl Is PCanvas Then
                        For Each Txtbox In CType(Ctrl, PCanvas).TextBoxes
                            Txtbox.mode = PTextBox.Operation_Mode.UnSelected
                            Txtbox = Nothing
                        Next
                    End If
                    Ctrl = Nothing
                Next
                CanvasTabPage = Nothing
            Next
        End If

        'Clear what ever lines are created in each tab
        For Each CanvasTabPage In LocationMap.XtraTabCtrlLocation.TabPages
            For Each Ctrl In CanvasTabPage.Controls
                If TypeOf Ctrl Is PCanvas Then
                    CType(Ctrl, PCanvas).Lines.Clear()
                End If
                Ctrl = Nothing
            Next
            CanvasTabPage = Nothing
        Next

        failureMemo = New StringBuilder
        cc_x = 0

        While True
            For Each dt As DataTable In locationSearchResult.ReturnDataSet.Tables
                ' An empty table ends the whole method, so later tables are never read.
                If dt.Rows.Count = 0 Then
                    Exit Sub
                End If
                For Each dr As DataRow In dt.Rows
                    ' added on 17 Nov 2016
                    If dr.Item("Is Modified").ToString.Trim <> String.Empty Then
                        ' Only rows with a non-blank "Is Modified" value get a racking arrow,
                        ' keyed by the material.
                        LocationMap.DrawSpecialArrowForRacking(dr.Item("MATERIAL_PK").ToString)
                    End If

                    cc_x += 1
                    ' The row is handled before the check, so LocationCount 3 processes rows one
                    ' to three and then stops.
                    If cc_x >= LocationCount Then Exit Sub
                    dr = Nothing
                Next
                dt = Nothing
            Next
            ' The While runs at most once and exits here after all tables are walked.
            Exit While
        End While
    End Sub

    ''Populate item for searching
    Public Sub PopulateItemComboBox()
        ' Renames and trims the item lookup columns in place before binding them to
        ' ItemLookupEdit.
        dsItemLookup = Common.LookupItem(_DbSetting, _CompanyID, False, -1)
        If dsItemLookup.Tables.Count = 0 Then

            ' A placeholder table with the expected column names keeps the removal and renames
            ' below from failing when the lookup returns no tables.
            dsItemLookup.Tables.Add("Item")

            dsItemLookup.Tables(0).Columns.Add("ITEMPK")
            dsItemLookup.Tables(0).Columns.Add("ITEMDESC")
            dsItemLookup.Tables(0).Columns.Add("PRINCIPAL")
            dsItemLookup.Tables(0).Columns.Add("IS_MATHPUCING")
            dsItemLookup.Tables(0).Columns.Add("ID")
            dsItemLookup.Tables(0).Columns.Add("ITEM_TYPE")
            dsItemLookup.Tables(0).Columns.Add("ITEM_DESC")
            dsItemLookup.Tables(0).Columns.Add("PRINCIPAL_NAME")
        End If

        ' Remove throws if ID is absent, so any returned table must include that column.
        dsItemLookup.Tables(0).Columns.Remove("ID")

        ' These three renames keep the same names and change nothing; the next three map ITEMPK,
        ' ITEMDESC and PRINCIPAL to new names.
        dsItemLookup.Tables(0).Columns.Item("ITEM_TYPE").ColumnName = "ITEM_TYPE"
        dsItemLookup.Tables(0).Columns("ITEM_DESC").ColumnName = "ITEM_DESC"
        dsItemLookup.Tables(0).Columns("PRINCIPAL_NAME").ColumnName = "PRINCIPAL_NAME"
        dsItemLookup.Tables(0).Columns("ITEMPK").ColumnName = "ITEM_PK"
        dsItemLookup.Tables(0).Columns("ITEMDESC").ColumnName = "ITEM_SKU"
        dsItemLookup.Tables(0).Columns("PRINCIPAL").ColumnName = "PRINCIPAL_CODE"

        ItemLookupEdit.Properties.DataSource = dsItemLookup.Tables(0)
        ItemLookupEdit.Properties.DisplayMember = "ITEM_SKU"
        ' The editor shows the SKU, but its selected value comes from ITEM_DESC.
        ItemLookupEdit.Properties.ValueMember = "ITEM_DESC"
        ' The list AddItemCodeToLookupTable adds a new item to.
        ItemDataSet = dsItemLookup
    End Sub

    Private Sub PopulateItemUOM()
        dsUOMLookup = Common.LookupUOM(_DbSetting, _CompanyID, False)

        ' The table is changed and bound only when it has rows; otherwise the editor keeps
        ' whatever data source it had.
        If dsUOMLookup.Tables.Count > 0 AndAlso dsUOMLookup.Tables(0).Rows.Count > 0 Then

            ' Remove requires both columns to exist in the returned table.
            dsUOMLookup.Tables(0).Columns.Remove("Is Deleted")
            dsUOMLookup.Tables(0).Columns.Remove("Id")

            dsUOMLookup.Tables(0).Columns("Name").ColumnName = "DESCRIPTION"

            itemUOMLookup.Properties.DataSource = dsUOMLookup.Tables(0)
            itemUOMLookup.Properties.DisplayMember = "DESCRIPTION"
            ' Display and value use the same column, so the selected value is the unit's
            ' description text.
            itemUOMLookup.Properties.ValueMember = "DESCRIPTION"
            ' PopulateColumns builds the dropdown columns from the renamed table before
            ' FormatLookUpEdit styles the editor.
            itemUOMLookup.Properties.PopulateColumns()

            FormatLookUpEdit(itemUOMLookup)
        End If
    End Sub

End Class

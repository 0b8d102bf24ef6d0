' Manages the two grids of a storage additional-info setup form in one of two modes, IN or OUT,
' chosen by mAddInfo_FLAG. LoadDataOnGrid_AtInit fills the available-field dataset once from a
' lookup. LoadSQLInDatagrid binds each dataset's IN or OUT table to its grid and sets up that
' grid's columns, and it is rerun after records move. cmdUp and cmdDown reorder the selected grid
' by swapping LIST_NO values and re-inserting a copy of the moved row. Cell edits are checked for
' a duplicate code or a blank name before being passed on to UpdateSTKADDINFOData. m_blnChangeData
' is raised after each reorder and after each edit that is not rejected as a duplicate code.
Imports System.Runtime.InteropServices

Imports DevExpress.Data
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid


Partial Public Class XtraFrmStorageAddInfoSetupScreen
    Inherits DevExpress.XtraEditors.XtraForm

    'Flag คุม Mode การทำงานว่าเป็น IN/OUT
    Private mAddInfo_FLAG As String

    '================================== SQL หลัก ========================
    Dim DsShowGridALl As DataSet
    ''' <summary>
    ''' Rows of the selected grid; cmdUp, cmdDown, GetOriginalName and IsDuplicateID all work on its
    ''' first table directly rather than through the grid's view.
    ''' </summary>
    Dim DsShowGridSELECTED As DataSet

    '================================== Flag เพื่อตรวจว่าคลิ๊กที่แล้ว มีการเปลี่ยนแปลงอะไรหรือเปล่า ================================== '
    Dim m_blnChangeData As Boolean


    ' ที่มา fn นี้ ให้เรียกใหม่้ เวลา เอา Record ย้ายระหว่าง GRID ให้เรียกใหม่้ เพือให้ Dataset ที่ Binding ได้ค่าที่ถูกต้อง เพราะถ้า User Click Save ก็จะใช้ ค่า DATA ที่ BINDDING ไว้ ตามนี้ 
    Private Sub LoadSQLInDatagrid()

        '================================== เอาข้อมูลไปใส่ใน Grid ================================== '
        '------------- กรณีเป็น IN ---- ทั้ง 2 Grid ใส่ ID และ Name
        If mAddInfo_FLAG = STK_ADDITIONAL_IN_FLAG Then

            'กรณี Chk ก่อน ว่าโหลดมา __ Table มั้ย และ ต้องมี Column มากกว่า 7 อัน
            If Not DsShowGridALl Is Nothing Then
                If DsShowGridALl.Tables.Count > 0 Then
                    ' The column steps below address grid columns up to index 7, so a table with
                    ' fewer than eight columns leaves this grid bound to its previous data source.
                    If DsShowGridALl.Tables(0).Columns.Count > 7 Then

                        ' เป็น DataView ที่ ใช้ Binding กับ Grid
                        Dim CurView = New DataViewManager(DsShowGridALl).CreateDataView(DsShowGridALl.Tables(IN_TABLE))
                        GridCtrlAll.DataSource = CurView
                        ' Rows cannot be added or deleted through the grid itself; rows change
                        ' only when the code edits the underlying table.
                        CurView.AllowNew = False
                        CurView.AllowDelete = False

                        'ใชื้อนี้ เพื่อ สร้าง Column Grid
                        SetupGridColumns(GridViewAvailableField, mAddInfo_FLAG, ModGlobal.CurrentUser.UserID, ModGlobal.CurrentLanguage)

                        'กำหนดให้ค่ามาโชว์ หรือ ให้แก้ไขได้ย 1 สมบูรณ์แล้ว วันนี้ ---------------------------------------------------------------------------------
                        GridViewAvailableField.Columns(0).Visible = False
                        ' Columns 0 to 3 are kept in the data but hidden from the user.
                        GridViewAvailableField.Columns(1).Visible = False
                        GridViewAvailableField.Columns(2).Visible = False
                        GridViewAvailableField.Columns(3).Visible = False
                        GridViewAvailableField.Columns(4).Caption = "Site Code"
                        GridViewAvailableField.Columns(4).OptionsColumn.AllowEdit = True
                        GridViewAvailableField.Columns(5).Caption = "Storage ID"
                        GridViewAvailableField.Columns(5).OptionsColumn.AllowEdit = True
                        GridViewAvailableField.Columns(6).Caption = "Storage Name"


                        ' Name is made read-only here and editable again further down; the later
                        ' assignment is the one that stays in effect.
                        GridViewAvailableField.Columns("Name").OptionsColumn.AllowEdit = False

                        GridViewAvailableField.Columns(7).Visible = False
                        ' If Code is also one of the columns 4 to 6 set by index above, this
                        ' caption and read-only setting replace those, because they run later.
                        GridViewAvailableField.Columns("Code").Caption = "Site Code :"
                        GridViewAvailableField.Columns("Code").OptionsColumn.AllowEdit = False

                        GridViewAvailableField.Columns("Name").OptionsColumn.AllowEdit = True


                        'เรียก fn Condition ทีหลัง
                        Me.Display_STKADDINFO_FUNC_WAT(GridViewAvailableField)

                    End If
                End If
            End If

            'กรณี Chk ก่อน ว่าโหลดมา __ Table มั้ย และ ต้องมี Column มากกว่า 7 อัน
            If Not DsShowGridSELECTED Is Nothing Then
                If DsShowGridSELECTED.Tables.Count > 0 Then
                    If DsShowGridSELECTED.Tables(0).Columns.Count > 7 Then

                        ' เป็น DataView ที่ ใช้ Binding กับ Grid
                        Dim CurView = New DataViewManager(DsShowGridSELECTED).CreateDataView(DsShowGridSELECTED.Tables(IN_TABLE))
                        GridCtrlSelected.DataSource = Nothing
                        GridCtrlSelected.DataSource = CurView
                        CurView.AllowNew = False
                        CurView.AllowDelete = False

                        'ใชื้อนี้ เพื่อ สร้าง Column Grid
                        SetupGridColumns(GridViewSelectedField, mAddInfo_FLAG, ModGlobal.CurrentUser.UserID, ModGlobal.CurrentLanguage)

                        'กำหนดให้ค่ามาโชว์ หรือ ให้แก้ไขได้ย 1 สมบูรณ์แล้ว วันนี้ ---------------------------------------------------------------------------------

                        GridViewSelectedField.Columns(0).Visible = False
                        ' Same layout as the available grid, except that Storage Name (column 6)
                        ' is also made read-only.
                        GridViewSelectedField.Columns(1).Visible = False
                        GridViewSelectedField.Columns(2).Visible = False
                        GridViewSelectedField.Columns(3).Visible = False
                        GridViewSelectedField.Columns(4).Caption = "Site Code"
                        GridViewSelectedField.Columns(4).OptionsColumn.AllowEdit = True
                        GridViewSelectedField.Columns(5).Caption = "Storage ID"
                        GridViewSelectedField.Columns(5).OptionsColumn.AllowEdit = True
                        GridViewSelectedField.Columns(6).Caption = "Storage Name"
                        GridViewSelectedField.Columns(6).OptionsColumn.AllowEdit = False

                        ' As in the available grid, this read-only setting on Name is overridden
                        ' by the later AllowEdit = True.
                        GridViewSelectedField.Columns("Name").OptionsColumn.AllowEdit = False

                        GridViewSelectedField.Columns(7).Visible = False
                        GridViewSelectedField.Columns("Code").Caption = "Site Code :"
                        GridViewSelectedField.Columns("Code").OptionsColumn.AllowEdit = False

                        GridViewSelectedField.Columns("Name").OptionsColumn.AllowEdit = True

                        'เรียก fn Condition ทีหลัง
                        Me.Display_STKADDINFO_FUNC_WAT(GridViewSelectedField)


                    End If
                End If
            End If

            '------------- กรณีเป็น Out
        ElseIf mAddInfo_FLAG = STK_ADDITIONAL_OUT_FLAG Then

            'กรณี Chk ก่อน ว่าโหลดมา __ Table มั้ย และ ต้องมี Column มากกว่า 7 อัน
            If Not DsShowGridALl Is Nothing Then
                ' The OUT branch repeats the IN steps, but builds each view over OUT_TABLE instead
                ' of IN_TABLE.
                If DsShowGridALl.Tables.Count > 0 Then
                    If DsShowGridALl.Tables(0).Columns.Count > 7 Then

                        ' เป็น DataView ที่ ใช้ Binding กับ Grid
                        Dim CurView = New DataViewManager(DsShowGridALl).CreateDataView(DsShowGridALl.Tables(OUT_TABLE))

                        GridCtrlAll.DataSource = Nothing
                        GridCtrlAll.DataSource = CurView
                        CurView.AllowNew = False
                        CurView.AllowDelete = False

                        'ใชื้อนี้ เพื่อ สร้าง Column Grid
                        SetupGridColumns(GridViewAvailableField, mAddInfo_FLAG, ModGlobal.CurrentUser.UserID, ModGlobal.CurrentLanguage)

                        'กำหนดให้ค่ามาโชว์ หรือ ให้แก้ไขได้ย 1 สมบูรณ์แล้ว วันนี้ ---------------------------------------------------------------------------------
                        GridViewAvailableField.Columns(0).Visible = False
                        GridViewAvailableField.Columns(1).Visible = False
                        GridViewAvailableField.Columns(2).Visible = False
                        GridViewAvailableField.Columns(3).Visible = False
                        GridViewAvailableField.Columns(4).Caption = "Site Code"
                        GridViewAvailableField.Columns(4).OptionsColumn.AllowEdit = True
                        GridViewAvailableField.Columns(5).Caption = "Storage ID"
                        GridViewAvailableField.Columns(5).OptionsColumn.AllowEdit = True
                        GridViewAvailableField.Columns(6).Caption = "Storage Name"

                        GridViewAvailableField.Columns("Name").OptionsColumn.AllowEdit = False

                        GridViewAvailableField.Columns(7).Visible = False
                        GridViewAvailableField.Columns("Code").Caption = "Site Code :"
                        GridViewAvailableField.Columns("Code").OptionsColumn.AllowEdit = False

                        GridViewAvailableField.Columns("Name").OptionsColumn.AllowEdit = True


                        'เรียก fn Condition ทีหลัง
                        Me.Display_STKADDINFO_FUNC_WAT(GridViewAvailableField)

                    End If
                End If
            End If

            'กรณี Chk ก่อน ว่าโหลดมา __ Table มั้ย และ ต้องมี Column มากกว่า 7 อัน
            If Not DsShowGridSELECTED Is Nothing Then
                If DsShowGridSELECTED.Tables.Count > 0 Then
                    If DsShowGridSELECTED.Tables(0).Columns.Count > 7 Then

                        ' เป็น DataView ที่ ใช้ Binding กับ Grid
                        Dim CurView = New DataViewManager(DsShowGridSELECTED).CreateDataView(DsShowGridSELECTED.Tables(OUT_TABLE))

                        GridCtrlSelected.DataSource = Nothing
                        GridCtrlSelected.DataSource = CurView
                        CurView.AllowNew = False
                        CurView.AllowDelete = False

                        'ใชื้อนี้ เพื่อ สร้าง Column Grid
                        SetupGridColumns(GridViewSelectedField, mAddInfo_FLAG, ModGlobal.CurrentUser.UserID, ModGlobal.CurrentLanguage)

                        'กำหนดให้ค่ามาโชว์ หรือ ให้แก้ไขได้ย 1 สมบูรณ์แล้ว วันนี้ ---------------------------------------------------------------------------------

                        GridViewSelectedField.Columns(0).Visible = False
                        GridViewSelectedField.Columns(1).Visible = False
                        GridViewSelectedField.Columns(2).Visible = False
                        GridViewSelectedField.Columns(3).Visible = False
                        GridViewSelectedField.Columns(4).Caption = "Site Code"
                        GridViewSelectedField.Columns(4).OptionsColumn.AllowEdit = True
                        GridViewSelectedField.Columns(5).Caption = "Storage ID"
                        GridViewSelectedField.Columns(5).OptionsColumn.AllowEdit = True
                        GridViewSelectedField.Columns(6).Caption = "Storage Name"
                        GridViewSelectedField.Columns(6).OptionsColumn.AllowEdit = False

                        GridViewSelectedField.Columns("Name").OptionsColumn.AllowEdit = False

                        GridViewSelectedField.Columns(7).Visible = False
                        GridViewSelectedField.Columns("Code").Caption = "Site Code :"
                        GridViewSelectedField.Columns("Code").OptionsColumn.AllowEdit = False

                        GridViewSelectedField.Columns("Name").OptionsColumn.AllowEdit = True

                        'เรียก fn Condition ทีหลัง
                        Me.Display_STKADDINFO_FUNC_WAT(GridViewSelectedField)


                    End If
                End If
            End If

        End If


        ' Code is left unsorted after binding in either mode. The row handles used by cmdUp
        ' and cmdDown follow this displayed order.
        GridViewSelectedField.Columns("Code").SortOrder = DevExpress.Data.ColumnSortOrder.None

    End Sub

    ''' <summary>
    ''' Fills only DsShowGridALl, choosing the IN or OUT lookup by mAddInfo_FLAG. It must run before
    ''' LoadSQLInDatagrid for the available grid to have data. With any other flag value the dataset
    ''' is left as it was.
    ''' </summary>
    Private Sub LoadDataOnGrid_AtInit()
        '================================== เอาข้อมูลไปใส่ใน Grid ================================== '
        '------------- กรณีเป็น IN ---- ทั้ง 2 Grid ใส่ ID และ Name
        If mAddInfo_FLAG = STK_ADDITIONAL_IN_FLAG Then
            'ครั้งเดียว ตอนโหลด
            DsShowGridALl = Common.LookupINField(ModGlobal.DBManager.DBConnection, g_CompanyID, True, False, True)

            '------------- กรณีเป็น Out
        ElseIf mAddInfo_FLAG = STK_ADDITIONAL_OUT_FLAG Then
            'ครั้งเดียว ตอนโหลด
            DsShowGridALl = Common.LookupOUTField(ModGlobal.DBManager.DBConnection, g_CompanyID, True, True)

        End If
    End Sub


    ''' <summary>
    ''' Opens the layout customization window of LayoutControl2 so the user can rearrange the form's
    ''' layout items.
    ''' </summary>
    Private Sub sbCustomization_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbCustomization.Click
        LayoutControl2.ShowCustomizationForm()

    End Sub

    ''' <summary>
    ''' Moves the focused row of the selected grid up one place by swapping LIST_NO values with the
    ''' row above. For example, if focused handle 2 has LIST_NO 3 and handle 1 has LIST_NO 2, a copy
    ''' of row 2 with LIST_NO 2 is inserted at index 1, the old row 1 gets LIST_NO 3, and focus
    ''' moves to handle 1.
    ''' </summary>
    Private Sub cmdUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUp.Click

        ' A highlighted row is required; without one the user gets an information message and
        ' nothing changes.
        If GridViewSelectedField.GetSelectedRows.Length = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If

        ' Handle 0 is already the top row, and negative handles are not data rows, so nothing is
        ' moved.
        If GridViewSelectedField.FocusedRowHandle <= 0 Then
            Exit Sub
        End If

        ' These row handles are also used as positions in Tables(0).Rows for the insert below.
        ' This relies on the grid showing rows in table order, which is why sorting on Code is
        ' cleared after binding.
        Dim LastIndex As Integer = GridViewSelectedField.FocusedRowHandle - 1
        Dim NowIndex As Integer = GridViewSelectedField.FocusedRowHandle
        Dim CurrentDataColumnSTKADDINFO_ROWID As String = Me.GridViewSelectedField.GetDataRow(GridViewSelectedField.FocusedRowHandle)("ROWID").ToString
        ' LIST_NO is read as text and converted, so an empty or non-numeric value makes CType
        ' throw.
        Dim NowList_no As Integer = CType(GridViewSelectedField.GetDataRow(NowIndex)("LIST_NO").ToString, Integer)
        Dim LastList_no As Integer = CType(GridViewSelectedField.GetDataRow(LastIndex)("LIST_NO").ToString, Integer)

        ' A new row is built from the moved row's values because a DataRow that still belongs to
        ' the table cannot be inserted into it again. The copy carries the upper row's LIST_NO.
        Dim MyCopyRow = DsShowGridSELECTED.Tables(0).NewRow
        MyCopyRow.ItemArray = GridViewSelectedField.GetDataRow(NowIndex).ItemArray
        MyCopyRow("LIST_NO") = LastList_no 'Only Update List no

        'Swap
        GridViewSelectedField.GetDataRow(LastIndex)("LIST_NO") = NowList_no

        ' Finds the original row by ROWID and skips deleted rows, whose current values cannot be
        ' read. Delete leaves an unchanged or modified row in the table as Deleted with its
        ' Original values, which GetOriginalName later relies on. An Added row is removed
        ' outright.
        For Each row As DataRow In DsShowGridSELECTED.Tables(0).Rows
            If Not row.RowState = DataRowState.Deleted Then
                If row("ROWID").ToString.Equals(CurrentDataColumnSTKADDINFO_ROWID) Then
                    row.Delete()
                    row = Nothing
                    Exit For
                End If
            End If
        Next

        ' The copy enters the table in Added state at the upper position, so it has no Original
        ' version of its own.
        DsShowGridSELECTED.Tables(0).Rows.InsertAt(MyCopyRow, LastIndex)

        GridViewSelectedField.RefreshData()
        ' Focus follows the moved row so repeated clicks keep moving the same record.
        GridViewSelectedField.FocusedRowHandle = LastIndex

        MyCopyRow = Nothing
        m_blnChangeData = True
    End Sub

    ''' <summary>
    ''' Mirror of cmdUp that moves the focused row down one place. For example, if focused handle 1
    ''' has LIST_NO 2 and handle 2 has LIST_NO 3, a copy of row 1 with LIST_NO 3 is inserted at
    ''' index 2, the old row 2 gets LIST_NO 2, and focus moves to handle 2.
    ''' </summary>
    Private Sub cmdDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDown.Click

        If GridViewSelectedField.GetSelectedRows.Length = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_ROW_MUST_HIGHLIGHT, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If

        ' With RowCount 5 the last handle is 4, so focus on handle 4 (or beyond) exits without a
        ' move.
        If GridViewSelectedField.FocusedRowHandle >= GridViewSelectedField.RowCount - 1 Then
            Exit Sub
        End If

        Dim NextIndex As Integer = GridViewSelectedField.FocusedRowHandle + 1
        Dim NowIndex As Integer = GridViewSelectedField.FocusedRowHandle
        Dim CurrentDataColumnSTKADDINFO_ROWID As String = Me.GridViewSelectedField.GetDataRow(GridViewSelectedField.FocusedRowHandle)("ROWID").ToString
        Dim NowList_no As Integer = CType(GridViewSelectedField.GetDataRow(NowIndex)("LIST_NO").ToString, Integer)
        Dim NextList_no As Integer = CType(GridViewSelectedField.GetDataRow(NextIndex)("LIST_NO").ToString, Integer)

        Dim MyCopyRow = DsShowGridSELECTED.Tables(0).NewRow
        MyCopyRow.ItemArray = GridViewSelectedField.GetDataRow(NowIndex).ItemArray

        MyCopyRow("LIST_NO") = NextList_no 'Only Update List no

        'Swap
        GridViewSelectedField.GetDataRow(NextIndex)("LIST_NO") = NowList_no

        ' Same ROWID search and delete as in cmdUp; the copy then takes the lower position.
        For Each row As DataRow In DsShowGridSELECTED.Tables(0).Rows
            If Not row.RowState = DataRowState.Deleted Then
                If row("ROWID").ToString.Equals(CurrentDataColumnSTKADDINFO_ROWID) Then
                    row.Delete()
                    row = Nothing
                    Exit For
                End If
            End If
        Next

        DsShowGridSELECTED.Tables(0).Rows.InsertAt(MyCopyRow, NextIndex)

        GridViewSelectedField.RefreshData()
        GridViewSelectedField.FocusedRowHandle = NextIndex

        m_blnChangeData = True
    End Sub

    ''' <summary>
    ''' Validates an edited cell in the selected grid before handing the row to
    ''' UpdateSTKADDINFOData. A duplicate Code is rolled back and stops the handler. A blank Name is
    ''' restored but still passed on.
    ''' </summary>
    Private Sub GridViewSelectedField_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridViewSelectedField.CellValueChanged

        If e.Column.FieldName = "Code" Then
            ' The True argument makes IsDuplicateID add one to the match count, so a single
            ' existing row with this code is already enough to be reported as a duplicate.
            If IsDuplicateID(e.Value.ToString, True) Then

                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_STORAGE_LBL_NAME_MUST_UNIQUE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Rolls CODE back to the value the row had when the table was last accepted.
                GridViewSelectedField.GetDataRow(e.RowHandle)("CODE") = GridViewSelectedField.GetDataRow(e.RowHandle)("CODE", DataRowVersion.Original)

                ' Leaving here skips the update call and keeps m_blnChangeData unchanged for a
                ' rejected code.
                Exit Sub

            End If
        End If

        ' A Name that is missing or only whitespace is refused and the previous name is put back.
        If e.Column.FieldName = "Name" AndAlso (e.Value Is Nothing OrElse e.Value.ToString.Trim = String.Empty) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_STORAGE_LBL_NAME_CNT_BLANK, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Rows re-inserted by cmdUp or cmdDown have no Original version, so GetOriginalName
            ' looks further for their earlier name.
            GridViewSelectedField.GetDataRow(e.RowHandle)("NAME") = GetOriginalName(GridViewSelectedField.GetDataRow(e.RowHandle))
        End If

        'Call update to data table and then call Save click later
        UpdateSTKADDINFOData("NAME", GridViewSelectedField.GetDataRow(e.RowHandle))
        m_blnChangeData = True

    End Sub

    ''' <summary>
    ''' Returns the NAME the row had before editing. It first tries the row's own Original version,
    ''' then a deleted row in Tables(0) whose original ROWID matches, which is the row cmdUp or
    ''' cmdDown replaced. Otherwise it returns the current value, so the blank stays.
    ''' </summary>
    Private Function GetOriginalName(ByVal pRow As DataRow) As Object
        If pRow.HasVersion(DataRowVersion.Original) Then Return pRow("NAME", DataRowVersion.Original)
        For Each row As DataRow In DsShowGridSELECTED.Tables(0).Rows
            ' Fields of a deleted row can only be read through DataRowVersion.Original; asking for
            ' the current version would throw.
            If row.RowState = DataRowState.Deleted AndAlso row("ROWID", DataRowVersion.Original).ToString.Equals(pRow("ROWID").ToString) Then
                Return row("NAME", DataRowVersion.Original)
            End If
        Next
        ' Reached for rows with no earlier version anywhere in the table, such as rows added since
        ' the last accept.
        Return pRow("NAME")
    End Function

    ''' <summary>
    ''' Counts rows in the first table of both datasets whose CODE equals pstrCode. The code is a
    ''' duplicate when the total, plus one when the flag is True, is above 1.
    ''' </summary>
    Private Function IsDuplicateID(ByVal pstrCode As String, ByVal pblnIncrease0OrDecrease1 As Boolean) As Boolean 'True = Duplicate
        Dim intMaxID As Integer

        ' A blank or whitespace code exits with the default result False, so it is never reported
        ' as a duplicate.
        If pstrCode.Trim = String.Empty Then Exit Function
        If Not DsShowGridSELECTED Is Nothing AndAlso DsShowGridSELECTED.Tables.Count > 0 Then
            ' DataTable.Select with only a filter returns current rows, so rows deleted by the
            ' Up/Down moves are not counted.
            Dim AdditionalInfoP_WAT As DataRow() = DsShowGridSELECTED.Tables(0).Select("CODE = " & _
                                                                            QuotedStr(pstrCode) & _
                                                                            "")
            intMaxID += AdditionalInfoP_WAT.Length
            AdditionalInfoP_WAT = Nothing
        End If

        If Not DsShowGridALl Is Nothing AndAlso DsShowGridALl.Tables.Count > 0 Then

            Dim AdditionalInfo_ALL As DataRow() = DsShowGridALl.Tables(0).Select("CODE = " & _
                                                                                                    QuotedStr(pstrCode) & _
                                                                                                    "")
            intMaxID += AdditionalInfo_ALL.Length
            AdditionalInfo_ALL = Nothing
        End If

        ' Example: one matching row in the selected table and none in the available table gives 1,
        ' which the flag raises to 2, so the code is reported as duplicate. Without the flag the
        ' same data gives 1 and is not.
        If pblnIncrease0OrDecrease1 = True Then 'Need add 1 when decrease
            intMaxID += 1
        End If

        ' A total of 0 or 1 counts as unique; 2 or more counts as a duplicate.
        If intMaxID > 1 Then
            IsDuplicateID = True
        Else
            IsDuplicateID = False
        End If

    End Function

End Class
